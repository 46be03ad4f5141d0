<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityMain
    Inherits UI.Windows.Forms.StandardForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SecurityMain))
        Me.mnuMain = New UI.Windows.Forms.ThemedMenuStrip
        Me.mhFile = New System.Windows.Forms.ToolStripMenuItem
        Me.msi_File_New = New System.Windows.Forms.ToolStripMenuItem
        Me.msi_File_Open = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.msi_file_ChangeDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.msi_File_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.mhHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.msi_help_about = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain = New UI.Windows.Forms.ThemedToolStrip
        Me.tsMain_New = New System.Windows.Forms.ToolStripButton
        Me.tsMain_Open = New System.Windows.Forms.ToolStripButton
        Me.DefaultApplicationTheme1 = New UI.Windows.Forms.DefaultApplicationTheme(Me.components)
        Me.mnuMain.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mhFile, Me.mhHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(844, 24)
        Me.mnuMain.TabIndex = 2
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mhFile
        '
        Me.mhFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msi_File_New, Me.msi_File_Open, Me.ToolStripSeparator4, Me.msi_file_ChangeDatabase, Me.ToolStripSeparator1, Me.msi_File_Exit})
        Me.mhFile.Name = "mhFile"
        Me.mhFile.Size = New System.Drawing.Size(37, 20)
        Me.mhFile.Text = "&File"
        '
        'msi_File_New
        '
        Me.msi_File_New.Name = "msi_File_New"
        Me.msi_File_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.msi_File_New.Size = New System.Drawing.Size(196, 22)
        Me.msi_File_New.Text = "&New Project..."
        '
        'msi_File_Open
        '
        Me.msi_File_Open.Name = "msi_File_Open"
        Me.msi_File_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.msi_File_Open.Size = New System.Drawing.Size(196, 22)
        Me.msi_File_Open.Text = "Open Project..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(193, 6)
        '
        'msi_file_ChangeDatabase
        '
        Me.msi_file_ChangeDatabase.Name = "msi_file_ChangeDatabase"
        Me.msi_file_ChangeDatabase.Size = New System.Drawing.Size(196, 22)
        Me.msi_file_ChangeDatabase.Text = "Database &Connection..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        '
        'msi_File_Exit
        '
        Me.msi_File_Exit.Name = "msi_File_Exit"
        Me.msi_File_Exit.Size = New System.Drawing.Size(196, 22)
        Me.msi_File_Exit.Text = "E&xit"
        '
        'mhHelp
        '
        Me.mhHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.msi_help_about})
        Me.mhHelp.Name = "mhHelp"
        Me.mhHelp.Size = New System.Drawing.Size(44, 20)
        Me.mhHelp.Text = "&Help"
        '
        'msi_help_about
        '
        Me.msi_help_about.Name = "msi_help_about"
        Me.msi_help_about.Size = New System.Drawing.Size(107, 22)
        Me.msi_help_about.Text = "&About"
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMain_New, Me.tsMain_Open})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.tsMain.Size = New System.Drawing.Size(844, 31)
        Me.tsMain.Stretch = True
        Me.tsMain.TabIndex = 3
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsMain_New
        '
        Me.tsMain_New.Image = CType(resources.GetObject("tsMain_New.Image"), System.Drawing.Image)
        Me.tsMain_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_New.Name = "tsMain_New"
        Me.tsMain_New.Size = New System.Drawing.Size(59, 28)
        Me.tsMain_New.Text = "New"
        Me.tsMain_New.ToolTipText = "Create a new security project"
        '
        'tsMain_Open
        '
        Me.tsMain_Open.Image = CType(resources.GetObject("tsMain_Open.Image"), System.Drawing.Image)
        Me.tsMain_Open.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMain_Open.Name = "tsMain_Open"
        Me.tsMain_Open.Size = New System.Drawing.Size(64, 28)
        Me.tsMain_Open.Text = "Open"
        Me.tsMain_Open.ToolTipText = "Open an existing security project"
        '
        'DefaultApplicationTheme1
        '
        Me.DefaultApplicationTheme1.SynchronizingObject = Me
        Me.DefaultApplicationTheme1.Theme = MicroFour.StrataFrame.UI.Windows.Forms.ApplicationThemeName.msop
        '
        'SecurityMain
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
        Me.ClientSize = New System.Drawing.Size(844, 674)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.mnuMain)
        Me.ErrorProviderRequiredFieldDescKey = "SFSTText - ErrorProviderRequiredFieldDescKey"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "SecurityMain"
        Me.RegistryRepositoryKey = "HKEY_CURRENT_USER\Software\MicroFour\StrataFrameSecurity\SecurityMain"
        Me.ShowInTaskbar = True
        Me.Text = "StrataFrame Security Editor"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As UI.Windows.Forms.ThemedMenuStrip
    Friend WithEvents mhFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mhHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msi_File_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msi_help_about As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msi_File_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents msi_File_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsMain As UI.Windows.Forms.ThemedToolStrip
    Friend WithEvents tsMain_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsMain_Open As System.Windows.Forms.ToolStripButton
    Friend WithEvents msi_file_ChangeDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DefaultApplicationTheme1 As UI.Windows.Forms.DefaultApplicationTheme

End Class
