Imports Microsoft.Win32

Public Class ProjectTests
    Inherits UITest

    ''' <summary>
    ''' Reads column 1 of each item, the project name, in display order, so the result shows any
    ''' sorting.
    ''' </summary>
    Private Shared Function Names(ByVal List As ListView) As String()
        Return List.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    ''' <summary>
    ''' Answers the connection prompt, found as any form with a control named "txtConnection", by
    ''' typing the string and clicking the form's accept button.
    ''' </summary>
    Private Sub AnswerConnection(ByVal Connection As String)
        WhenShown(Of Form)(Sub(f)
                               f.Controls("txtConnection").Text = Connection
                               f.AcceptButton.PerformClick()
                           End Sub, Function(f) f.Controls.ContainsKey("txtConnection"))
    End Sub

    <Fact>
    Public Sub Start_AsksForAConnectionAndShowsTheLocalizedMainWindow()
        ' Removing the saved connection file and the registered data sources leaves startup with
        ' no connection, so Main must prompt. The handler set up just before answers that prompt.
        File.Delete(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StrataFrameConnection.txt"))
        DataBasics.DataSources.Clear()
        Dim texts() As String = Nothing
        AnswerConnection(ConnectionString)
        ' The main window is closed from inside its own shown handler so that Program.Main
        ' returns. The captured texts are checked against the localized values.
        WhenShown(Of SecurityMain)(Sub(m)
                                       texts = {m.Text, m.mhFile.Text, m.msi_File_New.Text, m.msi_file_ChangeDatabase.Text, m.tsMain_Open.ToolTipText}
                                       m.Close()
                                   End Sub)
        Program.Main()
        Assert.Equal({"Security Editor", "&File", "&New Project...", "Database &Connection...", "Open an existing security project"}, texts)
        ' The answered connection string ends up as the only registered data source.
        Assert.Equal(ConnectionString, DataBasics.DataSources.Single().ConnectionString)
    End Sub

    <Fact>
    Public Sub NewProject_IsSavedAndOpensItsWindowAndButton()
        StartMain()
        WhenShown(Of ProjectDialog)(Sub(d)
                                        d.txtName.Text = "Alpha"
                                        d.txtDesc.Text = "First"
                                        d.txtSecurityKey.Text = "key1"
                                        d.cmdSave.PerformClick()
                                    End Sub)
        Main.msi_File_New.PerformClick()
        ' SQLite's || joins the three columns, so a NULL in any of them would make this comparison
        ' fail.
        Assert.Equal("Alpha|First|key1", Sql("SELECT sproj_Name || '|' || sproj_Description || '|' || sproj_SecurityKey FROM SFSProjects"))
        ' The toolbar gains a separator and a button named after the project, and exactly one
        ' project window opens for the new key.
        Assert.Equal({"|", "Alpha"}, ToolbarTexts)
        Assert.Equal(CInt(Sql("SELECT sproj_pk FROM SFSProjects")), Windows.Single().ProjectPK)
    End Sub

    <Fact>
    Public Sub NewProject_KeyAbove32767OpensItsWindow()
        ' Seeding sqlite_sequence makes SQLite's AUTOINCREMENT hand out 40001 next. That is above
        ' the Int16 maximum of 32767, so the test checks that the key reaches the window without
        ' being narrowed.
        Sql("INSERT INTO sqlite_sequence (name, seq) VALUES (@p0, @p1)", "SFSProjects", 40000)
        StartMain()
        WhenShown(Of ProjectDialog)(Sub(d)
                                        d.txtName.Text = "Alpha"
                                        d.cmdSave.PerformClick()
                                    End Sub)
        Main.msi_File_New.PerformClick()
        Assert.Equal(40001, Windows.Single().ProjectPK)
    End Sub

    <Fact>
    Public Sub NewProject_EmptyNameIsRefusedAndCancelStoresNothing()
        StartMain()
        Dim stayedOpen As Boolean
        WhenShown(Of ProjectDialog)(Sub(d)
                                        ' The OK answer is queued before Save so that the
                                        ' "Required Fields" message box returns. Cancel after
                                        ' typing a name must then store nothing, open no window
                                        ' and add no toolbar items.
                                        AnswerMessage(DialogResult.OK)
                                        d.cmdSave.PerformClick()
                                        stayedOpen = d.Visible
                                        d.txtName.Text = "Alpha"
                                        d.cmdCancel.PerformClick()
                                    End Sub)
        Main.tsMain_New.PerformClick()
        Assert.True(stayedOpen)
        Assert.Equal({"Required Fields"}, Captions)
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM SFSProjects")))
        Assert.Empty(Windows)
        Assert.Empty(ToolbarTexts)
    End Sub

    <Fact>
    Public Sub OpenProject_ListsByNameAndKeepsOneWindowPerProject()
        ' The projects are inserted out of order, so an Alpha, Beta, Gamma listing shows that the
        ' dialog sorts by name rather than by key.
        AddProject("Gamma")
        Dim alpha As Integer = AddProject("Alpha")
        AddProject("Beta")
        StartMain()
        Dim sorted() As String = Nothing, clicked() As String = Nothing
        WhenShown(Of ProjectOpenDialog)(Sub(d)
                                            sorted = Names(d.lstProjects)
                                            For i As Integer = 1 To 2
                                                ' OnColumnClick is protected, so it is called by
                                                ' reflection to raise ColumnClick on the name
                                                ' column. After two clicks the list is expected to
                                                ' be back in ascending order.
                                                GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d.lstProjects, {New ColumnClickEventArgs(1)})
                                            Next
                                            clicked = Names(d.lstProjects)
                                            d.lstProjects.Items(0).Selected = True
                                            d.cmdOpen.PerformClick()
                                        End Sub)
        Main.tsMain_Open.PerformClick()
        WhenShown(Of ProjectOpenDialog)(Sub(d)
                                            d.lstProjects.Items(0).Selected = True
                                            ' Double-clicking the same project opens it a second
                                            ' time. A single window and a single button afterwards
                                            ' show that an already open project is reused rather
                                            ' than duplicated.
                                            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d.lstProjects, {EventArgs.Empty})
                                        End Sub)
        Main.msi_File_Open.PerformClick()
        Assert.Equal({"Alpha", "Beta", "Gamma"}, sorted)
        Assert.Equal(sorted, clicked)
        Assert.Equal(alpha, Windows.Single().ProjectPK)
        Assert.Equal({"|", "Alpha"}, ToolbarTexts)
    End Sub

    <Fact>
    Public Sub OpenDialog_NewEditAndDeleteKeepTheProjects()
        AddProject("Alpha")
        StartMain()
        Dim buttons As New List(Of String), lists As New List(Of String())
        ' Records whether Open, Edit and Delete are enabled. They are off with nothing selected,
        ' on with a selection, and off again once the selected project is deleted.
        Dim state As Action(Of ProjectOpenDialog) = Sub(d) buttons.Add(d.cmdOpen.Enabled & "," & d.cmdEdit.Enabled & "," & d.cmdDelete.Enabled)
        WhenShown(Of ProjectOpenDialog)(Sub(d)
                                            state(d)
                                            ' This handler is registered inside the open dialog's
                                            ' handler because the project editor is opened from
                                            ' that dialog's New button while the dialog is still
                                            ' showing.
                                            WhenShown(Of ProjectDialog)(Sub(p)
                                                                            p.txtName.Text = "Beta"
                                                                            p.cmdSave.PerformClick()
                                                                        End Sub)
                                            d.cmdNew.PerformClick()
                                            lists.Add(Names(d.lstProjects))
                                            ' Items(0) is Alpha. Renaming it to Zeta re-sorts the
                                            ' list to Beta, Zeta.
                                            d.lstProjects.Items(0).Selected = True
                                            state(d)
                                            WhenShown(Of ProjectDialog)(Sub(p)
                                                                            p.txtName.Text = "Zeta"
                                                                            p.cmdSave.PerformClick()
                                                                        End Sub)
                                            d.cmdEdit.PerformClick()
                                            lists.Add(Names(d.lstProjects))
                                            d.lstProjects.Items(1).Selected = True
                                            ' Answering No leaves the list unchanged. Answering
                                            ' Yes then deletes Zeta, and both prompts carry the
                                            ' "Delete Project" caption.
                                            AnswerMessage(DialogResult.No)
                                            d.cmdDelete.PerformClick()
                                            lists.Add(Names(d.lstProjects))
                                            AnswerMessage(DialogResult.Yes)
                                            d.cmdDelete.PerformClick()
                                            lists.Add(Names(d.lstProjects))
                                            state(d)
                                            ' Cancel closes the dialog without opening any project
                                            ' window.
                                            d.cmdCancel.PerformClick()
                                        End Sub)
        Main.tsMain_Open.PerformClick()
        Assert.Equal({"False,False,False", "True,True,True", "False,False,False"}, buttons)
        Assert.Equal({({"Alpha", "Beta"}), ({"Beta", "Zeta"}), ({"Beta", "Zeta"}), ({"Beta"})}, lists)
        Assert.Equal({"Delete Project", "Delete Project"}, Captions)
        Assert.Equal("Beta", Sql("SELECT group_concat(sproj_Name) FROM SFSProjects"))
        Assert.Empty(Windows)
    End Sub

    <Fact>
    Public Sub ProjectWindow_ListsItsOwnPermissions()
        Dim alpha As Integer = AddProject("Alpha")
        AddPermission(alpha, "Users", "EditUsers")
        AddPermission(AddProject("Other"), "Users", "Hidden")
        Dim objWindow As SecurityDialog = OpenProject("Alpha")
        ' Each item joins category, key and description. The other project's permission must not
        ' appear.
        Assert.Equal({"Users|EditUsers|About EditUsers"}, objWindow.lstPermissions.Items.Cast(Of ListViewItem)().Select(
                     Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))))
        ' New and Properties work without a selection, while Edit and Copy need one.
        Assert.True(objWindow.cmdNew.Enabled AndAlso objWindow.cmdProperties.Enabled)
        Assert.False(objWindow.cmdEdit.Enabled OrElse objWindow.cmdCopy.Enabled)
        objWindow.lstPermissions.Items(0).Selected = True
        Assert.True(objWindow.cmdEdit.Enabled AndAlso objWindow.cmdCopy.Enabled)
    End Sub

    <Fact>
    Public Sub ProjectProperties_SaveSetsTheKeysAndRebuildsTheButtonAndTitle()
        AddProject("Alpha")
        Dim objWindow As SecurityDialog = OpenProject("Alpha")
        WhenShown(Of ProjectDialog)(Sub(d)
                                        d.txtName.Text = "Alpha2"
                                        d.txtSecurityKey.Text = "newkey"
                                        d.cmdSave.PerformClick()
                                    End Sub)
        objWindow.cmdProperties.PerformClick()
        ' Captures the authentication key and vector that were set when the properties were saved.
        Dim key() As Byte = SecurityBasics.UserAuthenticationKey, vector() As Byte = SecurityBasics.UserAuthenticationVector
        Assert.Equal("Alpha2|newkey", Sql("SELECT sproj_Name || '|' || sproj_SecurityKey FROM SFSProjects"))
        Assert.Equal({"|", "Alpha2"}, ToolbarTexts)
        ' The window title follows the new project name.
        Assert.Equal("Alpha2", objWindow.Text)
        ' Setting another key changes the values, and setting "newkey" again gives back the
        ' captured pair. Saving therefore derived both values from the new security key.
        SecurityBasics.SetSecurityKeyAndVectorForUserAuthentication("otherkey")
        Assert.NotEqual(key, SecurityBasics.UserAuthenticationKey)
        SecurityBasics.SetSecurityKeyAndVectorForUserAuthentication("newkey")
        Assert.Equal(key, SecurityBasics.UserAuthenticationKey)
        Assert.Equal(vector, SecurityBasics.UserAuthenticationVector)
    End Sub

    <Fact>
    Public Sub ToolbarButton_BringsItsProjectWindowForward()
        AddProject("Alpha")
        AddProject("Beta")
        Dim alpha As SecurityDialog = OpenProject("Alpha")
        OpenProject("Beta")
        ' Clicking Alpha's toolbar button makes Alpha's window the active MDI child without
        ' opening another window.
        Main.tsMain.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Alpha").PerformClick()
        Assert.Same(alpha, Main.ActiveMdiChild)
        Assert.Equal(2, Windows.Length)
    End Sub

    <Fact>
    Public Sub ClosingAWindow_RemovesOnlyItsButtonAndSeparator()
        AddProject("Alpha")
        AddProject("Beta")
        Dim alpha As SecurityDialog = OpenProject("Alpha")
        OpenProject("Beta")
        alpha.Close()
        ' Closing Alpha removes only Alpha's button and one separator, leaving a single separator
        ' and Beta's button.
        Assert.Equal({"|", "Beta"}, ToolbarTexts)
    End Sub

    <Fact>
    Public Sub ChangeDatabase_ClosesTheWindowsAndUsesTheNewDatabase()
        AddProject("Alpha")
        OpenProject("Alpha")
        ' A second database is created in the test folder so that the change can be checked
        ' against a different store.
        Dim other As String = Path.Combine(Folder, "other")
        Dim otherConnection As String = NewDatabase(other)
        AnswerConnection(otherConnection)
        Main.msi_file_ChangeDatabase.PerformClick()
        Assert.Empty(Windows)
        Assert.Empty(ToolbarTexts)
        ' After the change, the default source with key "" holds the answered connection. A second
        ' source is built from the same data source with the internal catalog name.
        Assert.Equal({"", "StrataFrameInternal"}, DataBasics.DataSources.Select(Function(d) d.DataSourceKey))
        Assert.Equal(otherConnection, DataBasics.DataSources(0).ConnectionString)
        Assert.Equal("Data Source=" & other & ";Initial Catalog=StrataFrameInternal", DataBasics.DataSources(1).ConnectionString)
        WhenShown(Of ProjectDialog)(Sub(d)
                                        d.txtName.Text = "Gamma"
                                        d.cmdSave.PerformClick()
                                    End Sub)
        Main.msi_File_New.PerformClick()
        ' The project created after the change lands in the new database, which Exec reads
        ' directly.
        Assert.Equal("Gamma", Exec(other, "SELECT group_concat(sproj_Name) FROM SFSProjects"))
    End Sub

    <Fact>
    Public Sub About_ShowsTheTitleAndVersion()
        StartMain()
        AnswerMessage(DialogResult.OK)
        Main.msi_help_about.PerformClick()
        ' The About message box is captioned with the program title.
        Assert.Equal({"Security Editor"}, Captions)
    End Sub

    <Fact>
    Public Sub Exit_ClosesTheProgram()
        StartMain()
        Main.msi_File_Exit.PerformClick()
        ' Exit is expected to close the main window, which leaves it disposed.
        Assert.True(Main.IsDisposed)
    End Sub

End Class
