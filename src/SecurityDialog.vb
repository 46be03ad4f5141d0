Imports MicroFour.StrataFrame.Security.BusinessObjects

''' <summary>
''' The project window: lists one project's permissions and starts their editing.
''' </summary>
Public Class SecurityDialog

#Region " Types "

    ''' <summary>
    ''' A form that edits one permission and leaves it in PermissionsBO.
    ''' </summary>
    Public Interface IPermissionForm
        ReadOnly Property PermissionsBO() As SFSPermissionsBO
    End Interface

    Public Delegate Sub ShowProjectPropertiesCallback(ByVal ProjectPK As Integer)
    Public Delegate Function CreatePermissionFormCallback(ByVal ProjectPK As Integer, ByVal ItemPK As Integer, ByVal Category As String, ByVal IsCopy As Boolean) As IPermissionForm

#End Region

#Region " Local Variables "

    Private _ProjectPK As Integer
    Private _ShowProjectProperties As ShowProjectPropertiesCallback
    Private _CreatePermissionForm As CreatePermissionFormCallback

#End Region

#Region " Constructors "

    Public Sub New(ByVal ProjectPK As Integer, ByVal ShowProjectProperties As ShowProjectPropertiesCallback, ByVal CreatePermissionForm As CreatePermissionFormCallback)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        _ProjectPK = ProjectPK
        _ShowProjectProperties = ShowProjectProperties
        _CreatePermissionForm = CreatePermissionForm

    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property ProjectPK() As Integer
        Get
            Return _ProjectPK
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Shows the project's name as the window title.
    ''' </summary>
    Private Sub ShowTitle()
        Using objProject As New SFSProjectsBO
            objProject.FillByPrimaryKey(_ProjectPK)
            Me.Text = objProject.sproj_Name
        End Using
    End Sub

    ''' <summary>
    ''' Shows a permission form as a dialog; on OK the list is requeried and the saved row selected.
    ''' </summary>
    Private Sub ShowPermissionForm(ByVal ItemPK As Integer, ByVal Category As String, ByVal IsCopy As Boolean)

        Dim objForm As IPermissionForm = _CreatePermissionForm(_ProjectPK, ItemPK, Category, IsCopy)

        Using objDialog As Form = CType(objForm, Form)
            If objDialog.ShowDialog() = DialogResult.OK Then
                lstPermissions.Requery()
                For Each objItem As ListViewItem In lstPermissions.Items
                    objItem.Selected = CInt(objItem.Tag) = objForm.PermissionsBO.pm_pk
                Next
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Edit and Copy act on the selected row, so they are enabled only while one is selected.
    ''' </summary>
    Private Sub SetButtons()
        cmdEdit.Enabled = lstPermissions.SelectedItems.Count > 0
        cmdCopy.Enabled = cmdEdit.Enabled
    End Sub

#End Region

#Region " Event Handlers "

    Private Sub SecurityDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowTitle()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        ' The new permission takes the selected row's category.
        If lstPermissions.SelectedItems.Count > 0 Then
            ShowPermissionForm(0, lstPermissions.SelectedItems(0).Text, False)
        Else
            ShowPermissionForm(0, Nothing, False)
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ShowPermissionForm(CInt(lstPermissions.SelectedItems(0).Tag), Nothing, False)
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ShowPermissionForm(CInt(lstPermissions.SelectedItems(0).Tag), Nothing, True)
    End Sub

    Private Sub cmdProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProperties.Click
        _ShowProjectProperties(_ProjectPK)
        ShowTitle()
    End Sub

    Private Sub lstPermissions_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles lstPermissions.ListPopulating
        ' Supplies the single Int32 parameter of FillByProject.
        e.Parameters(0).Value = _ProjectPK
    End Sub

    Private Sub lstPermissions_AfterRequery() Handles lstPermissions.AfterRequery
        SetButtons()
    End Sub

    Private Sub lstPermissions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPermissions.SelectedIndexChanged
        SetButtons()
    End Sub

#End Region

End Class
