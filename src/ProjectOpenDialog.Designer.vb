<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectOpenDialog
    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectOpenDialog))
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings()
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.lstProjects = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.colIcon = New System.Windows.Forms.ColumnHeader()
        Me.colName = New System.Windows.Forms.ColumnHeader()
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdOpen = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdNew = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdDelete = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdEdit = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.Projects = New MicroFour.StrataFrame.Security.BusinessObjects.SFSProjectsBO(Me.components)
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox()
        Me.ThemedPanel1.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Select the security project from the list below."
        Me.GradientFormHeader1.DetailTextLocalizationKey = "SFSTText - OpenProjectDetailText"
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(507, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Open a Security Project"
        Me.GradientFormHeader1.TitleLocalizationKey = "SFSTText - OpenProject"
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'lstProjects
        '
        Me.lstProjects.AutoColumnSort = True
        Me.lstProjects.CausesValidation = False
        Me.lstProjects.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colName})
        Me.lstProjects.DefaultSortColumn = 1
        Me.lstProjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstProjects.FullRowSelect = True
        Me.lstProjects.HideSelection = False
        Me.lstProjects.Location = New System.Drawing.Point(2, 16)
        Me.lstProjects.MultiSelect = False
        Me.lstProjects.Name = "lstProjects"
        Me.lstProjects.ParentContainer = Me
        ListViewPopulationSettings1.BusinessObjectType = "MicroFour.StrataFrame.Security.BusinessObjects.SFSProjectsBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"sproj_Name"})
        ListViewPopulationSettings1.DropDownFormatString = ""
        ListViewPopulationColumn1.FormatString = ""
        ListViewPopulationColumn1.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormatString
        ListViewPopulationColumn2.FormatString = "{0}"
        ListViewPopulationColumn2.PopulationType = MicroFour.StrataFrame.UI.ListViewColumnPopulationType.FormatString
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2})
        ListViewPopulationSettings1.FormatString = "{0}"
        ListViewPopulationSettings1.MethodToExecute = "FillAll;"
        ListViewPopulationSettings1.ValueMember = "sproj_pk"
        Me.lstProjects.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstProjects.Size = New System.Drawing.Size(377, 310)
        Me.lstProjects.SmallImageList = Me.imgList
        Me.lstProjects.TabIndex = 0
        Me.lstProjects.UseCompatibleStateImageBehavior = False
        Me.lstProjects.View = System.Windows.Forms.View.Details
        '
        'colIcon
        '
        Me.colIcon.Name = "colIcon"
        Me.colIcon.Text = ""
        Me.colIcon.Width = 24
        '
        'colName
        '
        Me.colName.Name = "colName"
        Me.colName.Text = "Project Name"
        Me.colName.Width = 320
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList.Images.SetKeyName(0, "lock.png")
        '
        'cmdOpen
        '
        Me.cmdOpen.Enabled = False
        Me.cmdOpen.LocalizationKey = "SFSTText - Open"
        Me.cmdOpen.Location = New System.Drawing.Point(401, 71)
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.ParentContainer = Me
        Me.cmdOpen.Size = New System.Drawing.Size(92, 23)
        Me.cmdOpen.TabIndex = 2
        Me.cmdOpen.Text = "&Open"
        '
        'cmdNew
        '
        Me.cmdNew.LocalizationKey = "SFSTText - &New"
        Me.cmdNew.Location = New System.Drawing.Point(401, 100)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.ParentContainer = Me
        Me.cmdNew.Size = New System.Drawing.Size(92, 23)
        Me.cmdNew.TabIndex = 3
        Me.cmdNew.Text = "&New..."
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.LocalizationKey = "SFSTLabel - Cancel"
        Me.cmdCancel.Location = New System.Drawing.Point(401, 371)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(92, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdDelete
        '
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.LocalizationKey = "SFSTText - &Delete"
        Me.cmdDelete.Location = New System.Drawing.Point(401, 157)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.ParentContainer = Me
        Me.cmdDelete.Size = New System.Drawing.Size(92, 23)
        Me.cmdDelete.TabIndex = 5
        Me.cmdDelete.Text = "&Delete"
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.LocalizationKey = "SFSTText - &Edit"
        Me.cmdEdit.Location = New System.Drawing.Point(401, 128)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.ParentContainer = Me
        Me.cmdEdit.Size = New System.Drawing.Size(92, 23)
        Me.cmdEdit.TabIndex = 6
        Me.cmdEdit.Text = "&Edit..."
        '
        'Projects
        '
        Me.Projects.ParentContainer = Me
        Me.Projects.RowVersionOrTimestampColumn = "sproj_Version"
        Me.Projects.SynchronizingObject = Me
        Me.Projects.UpdateConcurrencyType = MicroFour.StrataFrame.Data.ConcurrencyTypeOptions.TimestampOrRowVersion
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.cmdEdit)
        Me.ThemedPanel1.Controls.Add(Me.cmdDelete)
        Me.ThemedPanel1.Controls.Add(Me.cmdCancel)
        Me.ThemedPanel1.Controls.Add(Me.cmdOpen)
        Me.ThemedPanel1.Controls.Add(Me.cmdNew)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(507, 402)
        Me.ThemedPanel1.TabIndex = 7
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.lstProjects)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(8, 66)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(381, 328)
        Me.ThemedGroupBox1.TabIndex = 2
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.ExcludedComponents
        Me.ThemedGroupBox1.Title = "Available Projects"
        Me.ThemedGroupBox1.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Text
        Me.ThemedGroupBox1.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'ProjectOpenDialog
        '
        Me.AutoDeleteMessageKey = "SFSTText - ProjectOpenDialog_AutoDeleteMessageKey"
        Me.AutoDeleteTitleKey = "SFSTText - ProjectOpenDialog_AutoDeleteTitleKey"
        Me.AutoSaveChangesMessageKey = "SFSTText - AutoSaveChangeMessageKey"
        Me.AutoSaveChangesTitleKey = "SFSTText - AutoSaveChangesTitleKey"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BrokenRulesAlertTextAdditionalRowsKey = "SFSTText - BrokenRulesAlertTextAdditionalRowsKey"
        Me.BrokenRulesAlertTextKey = "SFSTText - BrokenRulesAlertTextKey"
        Me.BrokenRulesAlertTitleKey = "SFSTText - BrokenRulesAlertTitleKey"
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(507, 402)
        Me.ControlBox = False
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.ErrorProviderRequiredFieldDescKey = "SFSTText - ErrorProviderRequiredFieldDescKey"
        Me.Name = "ProjectOpenDialog"
        Me.PrimaryBusinessObject = Me.Projects
        Me.Text = ChrW(160)
        Me.ThemedPanel1.ResumeLayout(False)
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents lstProjects As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colIcon As System.Windows.Forms.ColumnHeader
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdOpen As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdNew As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents cmdDelete As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdEdit As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Projects As MicroFour.StrataFrame.Security.BusinessObjects.SFSProjectsBO
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
End Class
