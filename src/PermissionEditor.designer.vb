<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PermissionEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PermissionEditor))
        Dim ListPopulationSettings1 As MicroFour.StrataFrame.UI.ListPopulationSettings = New MicroFour.StrataFrame.UI.ListPopulationSettings
        Me.txtDescription = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.PermissionsBO = New MicroFour.StrataFrame.Security.BusinessObjects.SFSPermissionsBO(Me.components)
        Me.Label3 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.cmdSave = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.cmdCancel = New MicroFour.StrataFrame.UI.Windows.Forms.Button
        Me.ghMain = New MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader(Me.components)
        Me.ThemedGroupBox1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.cboCategory = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Label1 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.Label2 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.chkReadOnly = New MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
        Me.gbAuditing = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.grpBlocked = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
        Me.Label4 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.Label5 = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        Me.txtMessageOrKey = New MicroFour.StrataFrame.UI.Windows.Forms.Textbox
        Me.cboDeniedAction = New MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
        Me.Registry = New MicroFour.StrataFrame.Win32.RegistryRepository(Me.components)
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
        Me.lblLeaveBlank = New MicroFour.StrataFrame.UI.Windows.Forms.Label
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ThemedGroupBox1.SuspendLayout()
        CType(Me.gbAuditing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAuditing.SuspendLayout()
        CType(Me.grpBlocked, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBlocked.SuspendLayout()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.AcceptsReturn = True
        Me.txtDescription.BindingEditable = True
        Me.txtDescription.BindingField = "pm_Description"
        Me.txtDescription.BusinessObject = Me.PermissionsBO
        Me.txtDescription.BusinessObjectEvaluated = True
        Me.txtDescription.Location = New System.Drawing.Point(96, 73)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(323, 63)
        Me.txtDescription.TabIndex = 5
        '
        'PermissionsBO
        '
        Me.PermissionsBO.ParentContainer = Me
        Me.PermissionsBO.RowVersionOrTimestampColumn = "pm_version"
        Me.PermissionsBO.SynchronizingObject = Me
        Me.PermissionsBO.UpdateConcurrencyType = MicroFour.StrataFrame.Data.ConcurrencyTypeOptions.RowVersion
        '
        'Label3
        '
        Me.Label3.IgnoreManageReadOnlyState = True
        Me.Label3.LocalizationKey = "SFSTLabel - Description:"
        Me.Label3.Location = New System.Drawing.Point(2, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.ParentContainer = Me
        Me.Label3.Size = New System.Drawing.Size(91, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Description:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.LocalizationKey = "SFSTLabel - Save"
        Me.cmdSave.Location = New System.Drawing.Point(276, 418)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.ParentContainer = Me
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.LocalizationKey = "SFSTLabel - Cancel"
        Me.cmdCancel.Location = New System.Drawing.Point(357, 418)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.ParentContainer = Me
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "Cancel"
        '
        'ghMain
        '
        Me.ghMain.DetailText = "Maintain the permission information below."
        Me.ghMain.DetailTextLocalizationKey = "SFSTLabel - Header Detail Text"
        Me.ghMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.ghMain.HeaderImage = CType(resources.GetObject("ghMain.HeaderImage"), System.Drawing.Image)
        Me.ghMain.Location = New System.Drawing.Point(0, 0)
        Me.ghMain.Name = "ghMain"
        Me.ghMain.ParentContainer = Me
        Me.ghMain.PropertyToLocalize = "Title"
        Me.ghMain.Size = New System.Drawing.Size(440, 60)
        Me.ghMain.TabIndex = 0
        Me.ghMain.TabStop = False
        Me.ghMain.Title = "Permission Item Maintenance"
        Me.ghMain.UseAlternateThemeColors = True
        '
        'ThemedGroupBox1
        '
        Me.ThemedGroupBox1.Controls.Add(Me.cboCategory)
        Me.ThemedGroupBox1.Controls.Add(Me.Label1)
        Me.ThemedGroupBox1.Controls.Add(Me.txtKey)
        Me.ThemedGroupBox1.Controls.Add(Me.Label2)
        Me.ThemedGroupBox1.Controls.Add(Me.txtDescription)
        Me.ThemedGroupBox1.Controls.Add(Me.Label3)
        Me.ThemedGroupBox1.FillBody = False
        Me.ThemedGroupBox1.LocalizationKey = "SFSTLabel - Permission Information"
        Me.ThemedGroupBox1.Location = New System.Drawing.Point(7, 65)
        Me.ThemedGroupBox1.Name = "ThemedGroupBox1"
        Me.ThemedGroupBox1.ParentContainer = Me
        Me.ThemedGroupBox1.Size = New System.Drawing.Size(427, 147)
        Me.ThemedGroupBox1.TabIndex = 1
        Me.ThemedGroupBox1.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.ExcludedComponents
        Me.ThemedGroupBox1.Title = "Permission Information"
        Me.ThemedGroupBox1.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ThemedGroupBox1.TitleHeadingGradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.ThemedGroupBox1.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Gradient
        Me.ThemedGroupBox1.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ThemedGroupBox1.TransparentBackground = False
        '
        'cboCategory
        '
        Me.cboCategory.BindingField = "pm_Category"
        Me.cboCategory.BindingProperty = "Text"
        Me.cboCategory.BusinessObject = Me.PermissionsBO
        Me.cboCategory.BusinessObjectEvaluated = True
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(96, 46)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.ParentContainer = Me
        ListPopulationSettings1.BusinessObjectType = "MicroFour.StrataFrame.Security.BusinessObjects.SFSPermissionsBO"
        ListPopulationSettings1.DisplayFieldNames.AddRange(New String() {"pm_Category"})
        ListPopulationSettings1.DropDownFormatString = ""
        ListPopulationSettings1.FormatString = "{0}"
        ListPopulationSettings1.MethodToExecute = "FillDistinctCategories;System.Int32"
        ListPopulationSettings1.ValueMember = "pm_Category"
        Me.cboCategory.PopulationDataSourceSettings = ListPopulationSettings1
        Me.cboCategory.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.DataSource
        Me.cboCategory.Size = New System.Drawing.Size(323, 21)
        Me.cboCategory.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.IgnoreManageReadOnlyState = True
        Me.Label1.LocalizationKey = "SFSTLabel - Category:"
        Me.Label1.Location = New System.Drawing.Point(2, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.ParentContainer = Me
        Me.Label1.Size = New System.Drawing.Size(91, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Category:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKey
        '
        Me.txtKey.BindingEditable = True
        Me.txtKey.BindingField = "pm_Key"
        Me.txtKey.BusinessObject = Me.PermissionsBO
        Me.txtKey.BusinessObjectEvaluated = True
        Me.txtKey.Location = New System.Drawing.Point(96, 20)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(323, 20)
        Me.txtKey.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.IgnoreManageReadOnlyState = True
        Me.Label2.LocalizationKey = "SFSTLabel - Key:"
        Me.Label2.Location = New System.Drawing.Point(2, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.ParentContainer = Me
        Me.Label2.Size = New System.Drawing.Size(91, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Key:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkReadOnly
        '
        Me.chkReadOnly.AutoSize = True
        Me.chkReadOnly.BindingField = "pm_DontAllowReadOnly"
        Me.chkReadOnly.BusinessObject = Me.PermissionsBO
        Me.chkReadOnly.BusinessObjectEvaluated = True
        Me.chkReadOnly.LocalizationKey = "SFSTLabel - Dont Allow ReadOnly"
        Me.chkReadOnly.Location = New System.Drawing.Point(19, 24)
        Me.chkReadOnly.Name = "chkReadOnly"
        Me.chkReadOnly.ParentContainer = Me
        Me.chkReadOnly.Size = New System.Drawing.Size(313, 17)
        Me.chkReadOnly.TabIndex = 2
        Me.chkReadOnly.Text = "Do not allow read-only as a possible action for this permission"
        '
        'gbAuditing
        '
        Me.gbAuditing.Controls.Add(Me.chkReadOnly)
        Me.gbAuditing.FillBody = False
        Me.gbAuditing.Location = New System.Drawing.Point(7, 346)
        Me.gbAuditing.Name = "gbAuditing"
        Me.gbAuditing.ParentContainer = Me
        Me.gbAuditing.Size = New System.Drawing.Size(427, 55)
        Me.gbAuditing.TabIndex = 3
        Me.gbAuditing.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.ExcludedComponents
        Me.gbAuditing.Title = "Other"
        Me.gbAuditing.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.gbAuditing.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Gradient
        Me.gbAuditing.TitleTextColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.gbAuditing.TransparentBackground = False
        '
        'grpBlocked
        '
        Me.grpBlocked.Controls.Add(Me.lblLeaveBlank)
        Me.grpBlocked.Controls.Add(Me.Label4)
        Me.grpBlocked.Controls.Add(Me.Label5)
        Me.grpBlocked.Controls.Add(Me.txtMessageOrKey)
        Me.grpBlocked.Controls.Add(Me.cboDeniedAction)
        Me.grpBlocked.FillBody = False
        Me.grpBlocked.LocalizationKey = "SFSTLabel - Denied Action"
        Me.grpBlocked.Location = New System.Drawing.Point(7, 218)
        Me.grpBlocked.Name = "grpBlocked"
        Me.grpBlocked.ParentContainer = Me
        Me.grpBlocked.Size = New System.Drawing.Size(427, 122)
        Me.grpBlocked.TabIndex = 2
        Me.grpBlocked.ThemeSupport = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeSupport.ExcludedComponents
        Me.grpBlocked.Title = "Denied Action"
        Me.grpBlocked.TitleHeadingGradientBegin = System.Drawing.SystemColors.GradientInactiveCaption
        Me.grpBlocked.TitleStyle = MicroFour.StrataFrame.UI.ThemedGroupBoxTitleType.Gradient
        Me.grpBlocked.TransparentBackground = False
        '
        'Label4
        '
        Me.Label4.IgnoreManageReadOnlyState = True
        Me.Label4.LocalizationKey = "SFSTLabel - Action:"
        Me.Label4.Location = New System.Drawing.Point(2, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.ParentContainer = Me
        Me.Label4.Size = New System.Drawing.Size(91, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Action:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.IgnoreManageReadOnlyState = True
        Me.Label5.LocalizationKey = "SFSTLabel - Message or Key:"
        Me.Label5.Location = New System.Drawing.Point(2, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.ParentContainer = Me
        Me.Label5.Size = New System.Drawing.Size(91, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Message or Key:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMessageOrKey
        '
        Me.txtMessageOrKey.BindingEditable = True
        Me.txtMessageOrKey.BindingField = "pm_BlockedMsgOrKey"
        Me.txtMessageOrKey.BusinessObject = Me.PermissionsBO
        Me.txtMessageOrKey.BusinessObjectEvaluated = True
        Me.txtMessageOrKey.Enabled = False
        Me.txtMessageOrKey.IgnoreManageReadOnlyState = True
        Me.txtMessageOrKey.Location = New System.Drawing.Point(96, 48)
        Me.txtMessageOrKey.Multiline = True
        Me.txtMessageOrKey.Name = "txtMessageOrKey"
        Me.txtMessageOrKey.Size = New System.Drawing.Size(323, 48)
        Me.txtMessageOrKey.TabIndex = 3
        '
        'cboDeniedAction
        '
        Me.cboDeniedAction.BindingField = "pm_BlockedAction"
        Me.cboDeniedAction.BusinessObject = Me.PermissionsBO
        Me.cboDeniedAction.BusinessObjectEvaluated = True
        Me.cboDeniedAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeniedAction.Location = New System.Drawing.Point(96, 21)
        Me.cboDeniedAction.Name = "cboDeniedAction"
        Me.cboDeniedAction.ParentContainer = Me
        Me.cboDeniedAction.PopulationEnumName = "MicroFour.StrataFrame.Security.DeniedActions"
        Me.cboDeniedAction.PopulationType = MicroFour.StrataFrame.UI.ListPopulationType.Enum
        Me.cboDeniedAction.Size = New System.Drawing.Size(323, 21)
        Me.cboDeniedAction.TabIndex = 1
        '
        'Registry
        '
        Me.Registry.RegistryKey = "HKEY_CURRENT_USER\Software\MicroFour\StrataFrameSecurity\"
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.cmdSave)
        Me.ThemedPanel1.Controls.Add(Me.ThemedGroupBox1)
        Me.ThemedPanel1.Controls.Add(Me.cmdCancel)
        Me.ThemedPanel1.Controls.Add(Me.gbAuditing)
        Me.ThemedPanel1.Controls.Add(Me.grpBlocked)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ThemedPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.RenderAsSolidBackground = True
        Me.ThemedPanel1.Size = New System.Drawing.Size(440, 456)
        Me.ThemedPanel1.TabIndex = 4
        '
        'lblLeaveBlank
        '
        Me.lblLeaveBlank.ForeColor = System.Drawing.Color.DimGray
        Me.lblLeaveBlank.IgnoreManageReadOnlyState = True
        Me.lblLeaveBlank.Location = New System.Drawing.Point(96, 100)
        Me.lblLeaveBlank.Name = "lblLeaveBlank"
        Me.lblLeaveBlank.ParentContainer = Me
        Me.lblLeaveBlank.Size = New System.Drawing.Size(323, 15)
        Me.lblLeaveBlank.TabIndex = 4
        Me.lblLeaveBlank.Text = "(Leave blank to use default)"
        Me.lblLeaveBlank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PermissionEditor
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
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(440, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.ghMain)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.ErrorProviderRequiredFieldDescKey = "SFSTText - ErrorProviderRequiredFieldDescKey"
        Me.Name = "PermissionEditor"
        Me.PrimaryBusinessObject = Me.PermissionsBO
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ChrW(160)
        CType(Me.ThemedGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ThemedGroupBox1.ResumeLayout(False)
        Me.ThemedGroupBox1.PerformLayout()
        CType(Me.gbAuditing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAuditing.ResumeLayout(False)
        Me.gbAuditing.PerformLayout()
        CType(Me.grpBlocked, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBlocked.ResumeLayout(False)
        Me.grpBlocked.PerformLayout()
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ghMain As MicroFour.StrataFrame.UI.Windows.Forms.GradientFormHeader
    Friend WithEvents txtDescription As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label3 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cmdSave As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCancel As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents ThemedGroupBox1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents PermissionsBO As MicroFour.StrataFrame.Security.BusinessObjects.SFSPermissionsBO
    Friend WithEvents txtKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents Label2 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents cboCategory As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents Label1 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents gbAuditing As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents grpBlocked As MicroFour.StrataFrame.UI.Windows.Forms.ThemedGroupBox
    Friend WithEvents Label4 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents Label5 As MicroFour.StrataFrame.UI.Windows.Forms.Label
    Friend WithEvents txtMessageOrKey As MicroFour.StrataFrame.UI.Windows.Forms.Textbox
    Friend WithEvents cboDeniedAction As MicroFour.StrataFrame.UI.Windows.Forms.ComboBox
    Friend WithEvents Registry As MicroFour.StrataFrame.Win32.RegistryRepository
    Friend WithEvents chkReadOnly As MicroFour.StrataFrame.UI.Windows.Forms.CheckBox
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents lblLeaveBlank As MicroFour.StrataFrame.UI.Windows.Forms.Label
End Class
