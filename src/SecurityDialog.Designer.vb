<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityDialog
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
        Dim ListViewPopulationSettings1 As MicroFour.StrataFrame.UI.ListViewPopulationSettings = New MicroFour.StrataFrame.UI.ListViewPopulationSettings()
        Dim ListViewPopulationColumn1 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn2 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Dim ListViewPopulationColumn3 As MicroFour.StrataFrame.UI.ListViewPopulationColumn = New MicroFour.StrataFrame.UI.ListViewPopulationColumn()
        Me.lstPermissions = New MicroFour.StrataFrame.UI.Windows.Forms.ListView()
        Me.colCategory = New System.Windows.Forms.ColumnHeader()
        Me.colKey = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.ThemedPanel1 = New MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel()
        Me.cmdNew = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdEdit = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdCopy = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.cmdProperties = New MicroFour.StrataFrame.UI.Windows.Forms.Button()
        Me.ThemedPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstPermissions
        '
        Me.lstPermissions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCategory, Me.colKey, Me.colDescription})
        Me.lstPermissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPermissions.FullRowSelect = True
        Me.lstPermissions.HideSelection = False
        Me.lstPermissions.MultiSelect = False
        Me.lstPermissions.Name = "lstPermissions"
        Me.lstPermissions.ParentContainer = Me
        ListViewPopulationSettings1.BusinessObjectType = "MicroFour.StrataFrame.Security.BusinessObjects.SFSPermissionsBO"
        ListViewPopulationSettings1.DisplayFieldNames.AddRange(New String() {"pm_Category", "pm_Key", "pm_Description"})
        ListViewPopulationColumn1.FormatString = "{0}"
        ListViewPopulationColumn2.FormatString = "{1}"
        ListViewPopulationColumn3.FormatString = "{2}"
        ListViewPopulationSettings1.FormatColumns.AddRange(New MicroFour.StrataFrame.UI.ListViewPopulationColumn() {ListViewPopulationColumn1, ListViewPopulationColumn2, ListViewPopulationColumn3})
        ListViewPopulationSettings1.MethodToExecute = "FillByProject;System.Int32"
        ListViewPopulationSettings1.ValueMember = "pm_pk"
        Me.lstPermissions.PopulationDataSourceSettings = ListViewPopulationSettings1
        Me.lstPermissions.TabIndex = 0
        Me.lstPermissions.View = System.Windows.Forms.View.Details
        '
        'colCategory
        '
        Me.colCategory.Text = "Category"
        Me.colCategory.Width = 150
        '
        'colKey
        '
        Me.colKey.Text = "Key"
        Me.colKey.Width = 200
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 300
        '
        'ThemedPanel1
        '
        Me.ThemedPanel1.Controls.Add(Me.cmdNew)
        Me.ThemedPanel1.Controls.Add(Me.cmdEdit)
        Me.ThemedPanel1.Controls.Add(Me.cmdCopy)
        Me.ThemedPanel1.Controls.Add(Me.cmdProperties)
        Me.ThemedPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ThemedPanel1.Name = "ThemedPanel1"
        Me.ThemedPanel1.Size = New System.Drawing.Size(680, 36)
        Me.ThemedPanel1.TabIndex = 1
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(6, 6)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(90, 23)
        Me.cmdNew.TabIndex = 0
        Me.cmdNew.Text = "&New..."
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Location = New System.Drawing.Point(102, 6)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(90, 23)
        Me.cmdEdit.TabIndex = 1
        Me.cmdEdit.Text = "&Edit..."
        '
        'cmdCopy
        '
        Me.cmdCopy.Enabled = False
        Me.cmdCopy.Location = New System.Drawing.Point(198, 6)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(90, 23)
        Me.cmdCopy.TabIndex = 2
        Me.cmdCopy.Text = "&Copy..."
        '
        'cmdProperties
        '
        Me.cmdProperties.Location = New System.Drawing.Point(294, 6)
        Me.cmdProperties.Name = "cmdProperties"
        Me.cmdProperties.Size = New System.Drawing.Size(120, 23)
        Me.cmdProperties.TabIndex = 3
        Me.cmdProperties.Text = "Project &Properties..."
        '
        'SecurityDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 360)
        Me.Controls.Add(Me.lstPermissions)
        Me.Controls.Add(Me.ThemedPanel1)
        Me.Name = "SecurityDialog"
        Me.ThemedPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstPermissions As MicroFour.StrataFrame.UI.Windows.Forms.ListView
    Friend WithEvents colCategory As System.Windows.Forms.ColumnHeader
    Friend WithEvents colKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents ThemedPanel1 As MicroFour.StrataFrame.UI.Windows.Forms.ThemedPanel
    Friend WithEvents cmdNew As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdEdit As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdCopy As MicroFour.StrataFrame.UI.Windows.Forms.Button
    Friend WithEvents cmdProperties As MicroFour.StrataFrame.UI.Windows.Forms.Button
End Class
