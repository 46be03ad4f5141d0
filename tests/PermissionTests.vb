Imports Microsoft.Win32

''' <summary>
''' xUnit builds a new instance for each test, so the field initializers below give every test its
''' own new project with one permission and an open window for that project.
''' </summary>
Public Class PermissionTests
    Inherits UITest

    ''' <summary>
    ''' Initializers run in declaration order. The permission needs the project key, and the window
    ''' opens last so that its list already holds that one permission, which the tests reach as
    ''' Items(0).
    ''' </summary>
    Private ReadOnly _ProjectPK As Integer = AddProject("Alpha")
    Private ReadOnly _PermissionPK As Integer = AddPermission(_ProjectPK, "Users", "EditUsers")
    Private ReadOnly _Window As SecurityDialog = OpenProject("Alpha")

    ''' <summary>
    ''' Joins the row's columns with '|' in SQLite, where one NULL column makes the whole result
    ''' NULL. An expected value such as "...|ViewUsers||2|" therefore also shows that an empty
    ''' description and an empty message are stored as empty strings, not as NULL.
    ''' </summary>
    Private Function Row(ByVal PermissionPK As Integer) As Object
        Return Sql("SELECT pm_sproj_pk || '|' || pm_Category || '|' || pm_Key || '|' || pm_Description || '|' || pm_BlockedAction || '|' || pm_BlockedMsgOrKey FROM SFSPermissions WHERE pm_pk = @p0", PermissionPK)
    End Function

    ''' <summary>
    ''' Single throws unless exactly one row is selected. SubItems(1) is the key column, because the
    ''' window lists category, key and description in that order.
    ''' </summary>
    Private Function Selected() As String
        Return _Window.lstPermissions.SelectedItems.Cast(Of ListViewItem)().Single().SubItems(1).Text
    End Function

    <Fact>
    Public Sub New_AddsAPermissionWithTheCallersCategoryAndTheLastDeniedAction()
        ' Seeds the remembered denied action so the editor should start with StatusBarText. The
        ' saved row then carries it as 2 in pm_BlockedAction, as the row check below expects.
        Registry.SetValue(RegistryKeyName, "SelectedPermissionDeniedAction", CInt(DeniedActions.StatusBarText))
        ' Selecting the existing "Users" row is what gives the new permission the caller's
        ' category.
        _Window.lstPermissions.Items(0).Selected = True
        Dim shown() As Object = Nothing
        ' The handler is registered before the click that opens the editor. It reads the editor's
        ' starting state and then saves from inside the modal dialog.
        WhenShown(Of PermissionEditor)(Sub(e)
                                           shown = {e.ghMain.Title, e.cboCategory.Text, e.cboDeniedAction.SelectedValue}
                                           e.txtKey.Text = "ViewUsers"
                                           e.cmdSave.PerformClick()
                                       End Sub)
        _Window.cmdNew.PerformClick()
        Assert.Equal({"Add New Permission", "Users", DeniedActions.StatusBarText}, shown)
        ' The new row is expected under the next key after the fixture's permission.
        Assert.Equal(_ProjectPK & "|Users|ViewUsers||2|", Row(_PermissionPK + 1))
        Assert.Equal("ViewUsers", Selected())
    End Sub

    <Fact>
    Public Sub New_EmptyKeyIsRefusedAndCancelStoresNothing()
        Dim stayedOpen As Boolean, shown() As Object = Nothing
        WhenShown(Of PermissionEditor)(Sub(e)
                                           shown = {e.cboCategory.Text, e.cboDeniedAction.SelectedValue}
                                           ' The OK answer is queued before Save so that the
                                           ' "Required Fields" message box returns. The editor
                                           ' must still be visible after it, and Cancel after
                                           ' typing a key must insert nothing.
                                           AnswerMessage(DialogResult.OK)
                                           e.cmdSave.PerformClick()
                                           stayedOpen = e.Visible
                                           e.txtKey.Text = "ViewUsers"
                                           e.cmdCancel.PerformClick()
                                       End Sub)
        _Window.cmdNew.PerformClick()
        ' With no list row selected, the category starts empty and the denied action shows
        ' DisplayMessageBox.
        Assert.Equal({"", DeniedActions.DisplayMessageBox}, shown)
        Assert.True(stayedOpen)
        Assert.Equal({"Required Fields"}, Captions)
        ' Only the fixture's permission remains, both in the table and in the window's list.
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM SFSPermissions")))
        Assert.Equal(1, _Window.lstPermissions.Items.Count)
    End Sub

    <Fact>
    Public Sub Edit_LoadsTheRowAndUpdatesIt()
        _Window.lstPermissions.Items(0).Selected = True
        Dim shown() As String = Nothing
        WhenShown(Of PermissionEditor)(Sub(e)
                                           shown = {e.ghMain.Title, e.txtKey.Text, e.txtDescription.Text}
                                           e.txtDescription.Text = "Changed"
                                           e.cmdSave.PerformClick()
                                       End Sub)
        _Window.cmdEdit.PerformClick()
        Assert.Equal({"Edit Permission", "EditUsers", "About EditUsers"}, shown)
        ' "0|Denied" are the fixture row's blocked action and message. Editing keeps them and
        ' changes only the description, and the count shows that no second row was inserted.
        Assert.Equal(_ProjectPK & "|Users|EditUsers|Changed|0|Denied", Row(_PermissionPK))
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM SFSPermissions")))
    End Sub

    <Fact>
    Public Sub Copy_AddsANewRowFilledFromTheSource()
        _Window.lstPermissions.Items(0).Selected = True
        Dim shown() As String = Nothing
        WhenShown(Of PermissionEditor)(Sub(e)
                                           shown = {e.ghMain.Title, e.txtKey.Text, e.cboCategory.Text}
                                           e.txtKey.Text = "CopyUsers"
                                           e.cmdSave.PerformClick()
                                       End Sub)
        _Window.cmdCopy.PerformClick()
        ' The copy's editor shows the source's key and category under its own title. The saved row
        ' keeps the source's description, action and message under the new key.
        Assert.Equal({"Copy Permission", "EditUsers", "Users"}, shown)
        Assert.Equal(_ProjectPK & "|Users|CopyUsers|About EditUsers|0|Denied", Row(_PermissionPK + 1))
        Assert.Equal("CopyUsers", Selected())
    End Sub

    <Fact>
    Public Sub Copy_KeepsTheSourcesProjectWhateverProjectIsPassed()
        ' Create gets a project key ten above the real one and the category "Other". The copied
        ' row is still expected under the source's project and category.
        Using objEditor As PermissionEditor = CType(PermissionEditor.Create(_ProjectPK + 10, _PermissionPK, "Other", True), PermissionEditor)
            WhenShown(Of PermissionEditor)(Sub(e) e.cmdSave.PerformClick())
            objEditor.ShowDialog()
        End Using
        Assert.Equal(_ProjectPK & "|Users|EditUsers|About EditUsers|0|Denied", Row(_PermissionPK + 1))
    End Sub

    <Fact>
    Public Sub DeniedAction_SetsTheTextRulesAndIsKeptWhenTheListCloses()
        _Window.lstPermissions.Items(0).Selected = True
        Dim states As New List(Of String)
        WhenShown(Of PermissionEditor)(Sub(e)
                                           ' The text is reset to "AB" before each action, so each
                                           ' recorded state shows whether choosing that action
                                           ' clears the box.
                                           Dim objText As Textbox = e.txtMessageOrKey
                                           For Each action As DeniedActions In {DeniedActions.DisplayKeyBox, DeniedActions.DisplayMessageBox, DeniedActions.StatusBarText, DeniedActions.DoNothing}
                                               objText.Text = "AB"
                                               e.cboDeniedAction.SelectedValue = action
                                               states.Add(objText.Enabled & "," & objText.MaxLength & "," & objText.Text)
                                           Next
                                           ' Opening and closing the drop-down is expected to
                                           ' store the current action, DoNothing, in the registry
                                           ' value checked below.
                                           e.cboDeniedAction.DroppedDown = True
                                           e.cboDeniedAction.DroppedDown = False
                                           e.cmdSave.PerformClick()
                                       End Sub)
        _Window.cmdEdit.PerformClick()
        ' DisplayKeyBox enables the box, limits it to one character and clears it.
        ' DisplayMessageBox and StatusBarText keep "AB" with the TextBox default limit of 32767.
        ' DoNothing disables the box and clears it.
        Assert.Equal({"True,1,", "True,32767,AB", "True,32767,AB", "False,32767,"}, states)
        Assert.Equal(CInt(DeniedActions.DoNothing), Registry.GetValue(RegistryKeyName, "SelectedPermissionDeniedAction", Nothing))
        ' A saved action of 3 with an empty message confirms that DoNothing cleared the message
        ' before saving.
        Assert.Equal(_ProjectPK & "|Users|EditUsers|About EditUsers|3|", Row(_PermissionPK))
    End Sub

    <Fact>
    Public Sub CategoryList_OffersTheProjectsCategoriesAndTakesANewOne()
        ' "Users" appears twice in this project and "Hidden" belongs to another project. The
        ' expected two-name list therefore shows distinct, sorted categories of this project only.
        AddPermission(_ProjectPK, "Admin", "EditAdmins")
        AddPermission(_ProjectPK, "Users", "ViewUsers")
        AddPermission(AddProject("Other"), "Hidden", "Elsewhere")
        Dim offered() As String = Nothing
        WhenShown(Of PermissionEditor)(Sub(e)
                                           offered = e.cboCategory.Items.Cast(Of Object)().Select(Function(i) e.cboCategory.GetItemText(i)).ToArray()
                                           ' A category that is not in the list must still be
                                           ' saved as typed.
                                           e.cboCategory.Text = "Reports"
                                           e.txtKey.Text = "RunReports"
                                           e.cmdSave.PerformClick()
                                       End Sub)
        _Window.cmdNew.PerformClick()
        Assert.Equal({"Admin", "Users"}, offered)
        Assert.Equal("Reports", Sql("SELECT pm_Category FROM SFSPermissions WHERE pm_Key = 'RunReports'"))
    End Sub

End Class
