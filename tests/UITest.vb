Imports Microsoft.Win32
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs against a fresh database made from Schema.sql, with the program's modal dialogs
''' answered from a timer while they are shown. The test command points HOME at a temporary folder.
''' </summary>
Public MustInherit Class UITest
    Implements IDisposable

    ''' <summary>
    ''' Registry path for subclasses to use; the constructor deletes the subtree above it, so
    ''' settings saved by one test do not carry into the next.
    ''' </summary>
    Protected Const RegistryKeyName As String = "HKEY_CURRENT_USER\Software\MicroFour\StrataFrameSecurity\"
    ''' <summary>
    ''' Each instance gets its own folder under the temp path, named from a new GUID, so tests never
    ''' share a database file.
    ''' </summary>
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sectest" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Field initializers run before the constructor body, so the database already exists when the
    ''' constructor registers this connection string.
    ''' </summary>
    Protected ReadOnly ConnectionString As String = NewDatabase(Folder)
    Protected Main As SecurityMain

    Shared Sub New()
        ' ThrowException lets an exception in a UI event escape from the call that raised it, such
        ' as PerformClick or DoEvents, so the test fails. It must be set before any window is
        ' created, which the shared constructor ensures.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
    End Sub

    Public Sub New()
        ' Clearing first leaves the new database as the only data source, replacing the previous
        ' test's entry.
        DataBasics.DataSources.Clear()
        DataBasics.DataSources.Add(New SqlDataSourceItem("", ConnectionString))
        ' False means a missing key is not an error, so a run with no saved settings still starts
        ' clean.
        Registry.CurrentUser.DeleteSubKeyTree("Software\MicroFour", False)
    End Sub

    Protected Shared Function NewDatabase(ByVal Folder As String) As String
        Directory.CreateDirectory(Folder)
        Exec(Folder, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")))
        ' Unlike the path Exec opens, this string names the folder and the Security catalog
        ' separately.
        Return "Data Source=" & Folder & ";Initial Catalog=Security"
    End Function

    ''' <summary>Runs SQL on the database in a folder, with Values as @p0, @p1, ..., and returns the first value it selects.</summary>
    Protected Shared Function Exec(ByVal Folder As String, ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Using conn As New SqliteConnection("Data Source=" & Path.Combine(Folder, "Security")), cmd As New SqliteCommand(Sql, conn)
            ' Parameter names follow position, so Values(0) binds to @p0; with no Values the SQL
            ' runs unbound.
            For i As Integer = 0 To Values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            conn.Open()
            ' For "INSERT ...; SELECT last_insert_rowid()" the insert runs and the selected key is
            ' what comes back to AddProject and AddPermission.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Protected Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        Return Exec(Folder, Text, Values)
    End Function

    Protected Function AddProject(ByVal Name As String) As Integer
        ' last_insert_rowid reads the same connection's last insert, which is why INSERT and
        ' SELECT share one Exec call; a second call would open a new connection.
        Return CInt(Sql("INSERT INTO SFSProjects (sproj_Name) VALUES (@p0); SELECT last_insert_rowid()", Name))
    End Function

    Protected Function AddPermission(ByVal ProjectPK As Integer, ByVal Category As String, ByVal Key As String) As Integer
        ' The description is built from the key, so key "Edit" gets "About Edit".
        Return CInt(Sql("INSERT INTO SFSPermissions (pm_sproj_pk, pm_Category, pm_Key, pm_Description, pm_BlockedMsgOrKey) VALUES (@p0, @p1, @p2, @p3, 'Denied'); SELECT last_insert_rowid()",
                        ProjectPK, Category, Key, "About " & Key))
    End Function

    Protected Function StartMain() As SecurityMain
        Main = New SecurityMain
        Main.Show()
        ' DoEvents lets the form handle pending messages, such as load and paint, before the test
        ' inspects it.
        Application.DoEvents()
        Return Main
    End Function

    Protected ReadOnly Property Windows As SecurityDialog()
        Get
            Return Main.MdiChildren.OfType(Of SecurityDialog)().ToArray()
        End Get
    End Property

    Protected ReadOnly Property ToolbarTexts As String()
        Get
            ' The first two toolbar items are skipped, and separators become "|", so a test can
            ' compare the layout as one string array.
            Return Main.tsMain.Items.Cast(Of ToolStripItem)().Skip(2).Select(Function(i) If(TypeOf i Is ToolStripSeparator, "|", i.Text)).ToArray()
        End Get
    End Property

    ''' <summary>Opens a project from the open dialog and returns its window.</summary>
    Protected Function OpenProject(ByVal Name As String) As SecurityDialog
        If Main Is Nothing Then StartMain()
        ' The handler is set up before the click because the dialog is modal: PerformClick returns
        ' only after it closes, and the timer ticks from the dialog's own message loop.
        WhenShown(Of ProjectOpenDialog)(Sub(d)
                                            d.lstProjects.FindItemWithText(Name, True, 0).Selected = True
                                            d.cmdOpen.PerformClick()
                                        End Sub)
        Main.tsMain_Open.PerformClick()
        ' Single throws unless exactly one window has the project name as its caption, so a
        ' missing or duplicate window fails the test.
        Return Windows.Single(Function(w) w.Text = Name)
    End Function

    ''' <summary>Runs Action once a form of type T is shown and active, from the running message loop.</summary>
    Protected Sub WhenShown(Of T As Form)(ByVal Action As Action(Of T), Optional ByVal Match As Func(Of Form, Boolean) = Nothing)
        Dim objTimer As New Timer With {.Interval = 50}
        AddHandler objTimer.Tick, Sub()
                                      Dim objForm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(
                                          Function(f) f.Visible AndAlso Form.ActiveForm Is f AndAlso (Match Is Nothing OrElse Match(f)))
                                      If objForm IsNot Nothing Then
                                          ' Disposing first stops further ticks, so Action runs
                                          ' once even if it opens another modal form.
                                          objTimer.Dispose()
                                          Action(objForm)
                                      End If
                                  End Sub
        ' Start returns at once; matching happens on later ticks, so the caller must then run a
        ' message loop, through a modal dialog or DoEvents.
        objTimer.Start()
    End Sub

    ''' <summary>Answers the next message box and keeps its caption in Captions.</summary>
    Protected Sub AnswerMessage(ByVal Result As DialogResult)
        WhenShown(Of Form)(Sub(f)
                               Captions.Add(f.Text)
                               ' Setting DialogResult closes the modal box with that result, which
                               ' its caller receives.
                               f.DialogResult = Result
                           End Sub, Function(f) f.GetType().Name = "MessageBoxForm")
    End Sub

    Protected ReadOnly Captions As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied first because disposing a form removes it from OpenForms while it
        ' is being enumerated.
        For Each objForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            objForm.Dispose()
        Next
    End Sub

End Class
