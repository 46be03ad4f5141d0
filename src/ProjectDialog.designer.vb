<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectDialog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectDialog))
        Me.GradientFormHeader1 = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtName = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Projects = New MicroFour.StrataFrame.Security.BusinessObjects.SFSProjectsBO(Me.components)
        Me.txtDesc = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.txtSecurityKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.gbProjectInformation = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.ThemedPanel1.SuspendLayout()
        CType(Me.gbProjectInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProjectInformation.SuspendLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GradientFormHeader1
        '
        Me.GradientFormHeader1.DetailText = "Enter/edit the security project properties below."
        Me.GradientFormHeader1.DetailTextLocalizationKey = "SFSTText - ProjectPropertiesDetailText"
        Me.GradientFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GradientFormHeader1.HeaderImage = CType(resources.GetObject("GradientFormHeader1.HeaderImage"), System.Drawing.Image)
        Me.GradientFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.GradientFormHeader1.Name = "GradientFormHeader1"
        Me.GradientFormHeader1.ParentContainer = Me
        Me.GradientFormHeader1.PropertyToLocalize = "Title"
        Me.GradientFormHeader1.Size = New System.Drawing.Size(414, 60)
        Me.GradientFormHeader1.TabIndex = 0
        Me.GradientFormHeader1.TabStop = False
        Me.GradientFormHeader1.Title = "Security Project Properties"
        Me.GradientFormHeader1.TitleLocalizationKey = "SFSTText - ProjectProperties"
        Me.GradientFormHeader1.UseAlternateThemeColors = True
        '
        'Label1
        '
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.LocalizationKey = "SFSTLabel - Project Name:"
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Project Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.LocalizationKey = "SFSTLabel - Description:"
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(115, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Description:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.BindingEditable = True
        Me.txtName.BindingField = "sproj_Name"
        Me.txtName.BusinessObject = Me.Projects
        Me.txtName.BusinessObjectEvaluated = True
        Me.txtName.Location = New System.Drawing.Point(134, 20)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(250, 20)
        Me.txtName.TabIndex = 1
        '
        'Projects
        '
        Me.Projects.ParentContainer = Me
        Me.Projects.RowVersionOrTimestampColumn = "sproj_Version"
        Me.Projects.SynchronizingObject = Me
        Me.Projects.UpdateConcurrencyType = MicroFour.StrataFrame.Data.ConcurrencyTypeOptions.TimestampOrRowVersion
        '
        'txtDesc
        '
        Me.txtDesc.BindingEditable = True
        Me.txtDesc.BindingField = "sproj_Description"
        Me.txtDesc.BusinessObject = Me.Projects
        Me.txtDesc.BusinessObjectEvaluated = True
        Me.txtDesc.Location = New System.Drawing.Point(134, 46)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(250, 94)
        Me.txtDesc.TabIndex = 3
        '
        'cmdSave
        '
        Me.cmdSave.LocalizationKey = "SFSTLabel - Save"
        Me.cmdSave.Location = New System.Drawing.Point(233, 294)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.ParentContainer = Me
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.LocalizationKey = "SFSTLabel - Cancel"
        Me.cmdCancel.Location = New System.Drawing.Point(326, 294)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&Cancel"
        '
        'txtSecurityKey
        '
        Me.txtSecurityKey.BindingEditable = True
        Me.txtSecurityKey.BindingField = "sproj_SecurityKey"
        Me.txtSecurityKey.BusinessObject = Me.Projects
        Me.txtSecurityKey.BusinessObjectEvaluated = True
        Me.txtSecurityKey.Location = New System.Drawing.Point(134, 22)
        Me.txtSecurityKey.MaxLength = 30
        Me.txtSecurityKey.Name = "txtSecurityKey"
        Me.txtSecurityKey.Size = New System.Drawing.Size(250, 20)
        Me.txtSecurityKey.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.LocalizationKey = "SFSTLabel - Security Key:"
        Me.Label3.Location = New System.Drawing.Point(10, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(115, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Security Key:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.gbProjectInformation)
        Me.ThemedPanel1.Controls.Add(Me.cmdSave)
        Me.ThemedPanel1.Controls.Add(Me.cmdCancel)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(414, 331)
        Me.ThemedPanel1.TabIndex = 4
        '
        'gbProjectInformation
        '
        Me.gbProjectInformation.Controls.Add(Me.Label2)
        Me.gbProjectInformation.Controls.Add(Me.Label1)
        Me.gbProjectInformation.Controls.Add(Me.txtDesc)
        Me.gbProjectInformation.Controls.Add(Me.txtName)
        Me.gbProjectInformation.FillBody = False
        Me.gbProjectInformation.Location = New System.Drawing.Point(6, 66)
        Me.gbProjectInformation.Name = "gbProjectInformation"
        Me.gbProjectInformation.ParentContainer = Me
        Me.gbProjectInformation.Size = New System.Drawing.Size(401, 151)
        Me.gbProjectInformation.TabIndex = 0
        Me.gbProjectInformation.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.UseThemedControl
        Me.gbProjectInformation.Title = "Project Information"
        Me.gbProjectInformation.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbProjectInformation.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Text
        Me.gbProjectInformation.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.gbProjectInformation.TransparentBackground = False
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.Label3)
        Me.ThemedGroupBox1.Controls.Add(Me.txtSecurityKey)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(6, 223)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(401, 55)
        Me.ThemedGroupBox1.TabIndex = 1
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.UseThemedControl
        Me.ThemedGroupBox1.Title = "User Data Encryption"
        Me.ThemedGroupBox1.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Text
        Me.ThemedGroupBox1.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'ProjectDialog
        '
        Me.AutoDeleteMessageKey = "SFSTText - AutoDeleteMessageKey"
        Me.AutoDeleteTitleKey = "SFSTText - AutoDeleteTitleKey"
        Me.AutoSaveChangesMessageKey = "SFSTText - AutoSaveChangeMessageKey"
        Me.AutoSaveChangesTitleKey = "SFSTText - AutoSaveChangesTitleKey"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BrokenRulesAlertTextAdditionalRowsKey = "SFSTText - BrokenRulesAlertTextAdditionalRowsKey"
        Me.BrokenRulesAlertTextKey = "SFSTText - BrokenRulesAlertTextKey"
        Me.BrokenRulesAlertTitleKey = "SFSTText - BrokenRulesAlertTitleKey"
        Me.ClientSize = New System.Drawing.Size(414, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.GradientFormHeader1)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.ErrorProviderRequiredFieldDescKey = "SFSTText - ErrorProviderRequiredFieldDescKey"
        Me.Name = "ProjectDialog"
        Me.PrimaryBusinessObject = Me.Projects
        Me.Text = ChrW(160)
        Me.ThemedPanel1.ResumeLayout(False)
        CType(Me.gbProjectInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProjectInformation.ResumeLayout(False)
        Me.gbProjectInformation.PerformLayout()
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GradientFormHeader1 As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtDesc As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents txtName As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents Projects As MicroFour.StrataFrame.Security.BusinessObjects.SFSProjectsBO
    Friend WithEvents txtSecurityKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents gbProjectInformation As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
End Class
