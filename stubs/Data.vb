' Stand-in for the framework's data layer and for SQL Server: a data source is a SQLite file
' (Mono.Data.Sqlite) named by the SQL Server style connection string, "Data Source" the folder
' and "Initial Catalog" the file in it. The program's SqlCommands run on that file.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports Mono.Data.Sqlite

Namespace MicroFour.StrataFrame.Data

    Public Enum SaveUndoResult
        Success
        Failed
    End Enum

    Public Enum ConcurrencyTypeOptions
        RowVersion
        TimestampOrRowVersion = 4
    End Enum

    Public NotInheritable Class DataBasics
        ''' <summary>The program's data sources; the first is the one the business objects use.</summary>
        Public Shared ReadOnly DataSources As New List(Of SqlDataSourceItem)
    End Class

    Public Class SqlDataSourceItem

        Public ReadOnly Property DataSourceKey As String
        Public ReadOnly Property ConnectionString As String

        Public Sub New(ByVal DataSourceKey As String, ByVal ConnectionString As String)
            Me.DataSourceKey = DataSourceKey
            Me.ConnectionString = ConnectionString
        End Sub

        Private Function Open() As SqliteConnection
            Dim builder As New SqlConnectionStringBuilder(ConnectionString)
            Dim conn As New SqliteConnection("Data Source=" & Path.Combine(builder.DataSource, builder.InitialCatalog))
            conn.Open()
            Return conn
        End Function

        ''' <summary>The command's SQL and parameters as a command on this source's database.</summary>
        Private Function Translate(ByVal Command As DbCommand, ByVal Connection As SqliteConnection) As SqliteCommand
            Dim cmd As New SqliteCommand(Command.CommandText, Connection)
            For Each param As DbParameter In Command.Parameters
                cmd.Parameters.AddWithValue(param.ParameterName, param.Value)
            Next
            Return cmd
        End Function

        Public Function GetDataTable(ByVal Command As DbCommand) As DataTable
            Dim table As New DataTable
            Using conn As SqliteConnection = Open(), adapter As New SqliteDataAdapter(Translate(Command, conn))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Public Function ExecuteScalar(ByVal Command As DbCommand) As Object
            Using conn As SqliteConnection = Open()
                Return Translate(Command, conn).ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteNonQuery(ByVal Command As DbCommand) As Integer
            Using conn As SqliteConnection = Open()
                Return Translate(Command, conn).ExecuteNonQuery()
            End Using
        End Function

    End Class

    ''' <summary>Keeps one connection string in the user's application-data folder.</summary>
    Public NotInheritable Class ConnectionManager

        Private Shared ReadOnly Property SavedFile As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "StrataFrameConnection.txt")
            End Get
        End Property

        ''' <summary>Shows the saved connection string to edit; True when the user keeps it with OK.</summary>
        Public Shared Function ShowAvailableConnectionStrings() As Boolean
            Using dialog As New Form, txt As New TextBox, ok As New Button, cancel As New Button
                dialog.Text = "Database Connection"
                dialog.ClientSize = New Size(420, 70)
                dialog.FormBorderStyle = FormBorderStyle.FixedDialog
                dialog.StartPosition = FormStartPosition.CenterScreen
                txt.Name = "txtConnection"
                txt.SetBounds(8, 8, 404, 20)
                txt.Text = If(File.Exists(SavedFile), File.ReadAllText(SavedFile), "Data Source=.;Initial Catalog=")
                ok.Text = "OK"
                ok.DialogResult = DialogResult.OK
                ok.SetBounds(256, 38, 75, 23)
                cancel.Text = "Cancel"
                cancel.DialogResult = DialogResult.Cancel
                cancel.SetBounds(337, 38, 75, 23)
                dialog.Controls.AddRange(New Control() {txt, ok, cancel})
                dialog.AcceptButton = ok
                dialog.CancelButton = cancel
                If dialog.ShowDialog() <> DialogResult.OK Then Return False
                Directory.CreateDirectory(Path.GetDirectoryName(SavedFile))
                File.WriteAllText(SavedFile, txt.Text)
                Return True
            End Using
        End Function

        ''' <summary>Leaves DataSources holding just the saved connection, asking for one when none is saved.</summary>
        Public Shared Sub SetConnections()
            If Not File.Exists(SavedFile) AndAlso Not ShowAvailableConnectionStrings() Then Return
            DataBasics.DataSources.Clear()
            DataBasics.DataSources.Add(New SqlDataSourceItem("", File.ReadAllText(SavedFile)))
        End Sub

    End Class

End Namespace
