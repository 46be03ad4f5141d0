' Stand-in for the framework's business-object base class: rows of one table in a DataTable with
' a current row, saved through the first data source of DataBasics.DataSources.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.UI.Windows.Forms

Namespace MicroFour.StrataFrame.Business

    Public Enum BusinessEditingState
        Idle
        Adding
        Editing
    End Enum

    Public Enum BusinessUndoType
        CurrentRowOnly
        All
    End Enum

    Public MustInherit Class BusinessLayer
        Inherits Component

        Private _Table As New DataTable

        ''' <summary>Raised when the current row is replaced, so bound controls show it.</summary>
        Public Event CurrentRowChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ParentContainer As StandardForm
        Public Property SynchronizingObject As ISynchronizeInvoke
        Public Property RowVersionOrTimestampColumn As String
        Public Property UpdateConcurrencyType As ConcurrencyTypeOptions
        Public Property EditingState As BusinessEditingState = BusinessEditingState.Idle

        Protected MustOverride ReadOnly Property TableName As String
        Protected MustOverride ReadOnly Property PrimaryKeyField As String
        Protected MustOverride ReadOnly Property RequiredFields As String()

        Public ReadOnly Property CurrentDataTable As DataTable
            Get
                Return _Table
            End Get
        End Property

        ''' <summary>The last row: the one a fill by primary key brings, or the one just added.</summary>
        Public ReadOnly Property CurrentRow As DataRow
            Get
                ' In this stub the last row is always the current one. The framework's business
                ' objects instead keep a current row index that navigation can move to any row.
                Return If(_Table.Rows.Count > 0, _Table.Rows(_Table.Rows.Count - 1), Nothing)
            End Get
        End Property

        ''' <summary>A field of the current row; typed properties of the business objects read and set it.</summary>
        Protected Property Item(ByVal FieldName As String) As Object
            Get
                Return CurrentRow(FieldName)
            End Get
            Set(ByVal value As Object)
                CurrentRow(FieldName) = value
            End Set
        End Property

        Protected Sub FillDataTable(ByVal Command As SqlCommand)
            _Table = DataBasics.DataSources(0).GetDataTable(Command)
            EditingState = BusinessEditingState.Idle
            RaiseEvent CurrentRowChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub FillByPrimaryKey(ByVal PrimaryKey As Object)
            Dim cmd As New SqlCommand("SELECT * FROM " & TableName & " WHERE " & PrimaryKeyField & " = @pk")
            cmd.Parameters.AddWithValue("@pk", PrimaryKey)
            FillDataTable(cmd)
        End Sub

        ''' <summary>Appends a new row whose fields hold their type's empty value.</summary>
        Public Sub Add()
            If _Table.Columns.Count = 0 Then FillDataTable(New SqlCommand("SELECT * FROM " & TableName & " WHERE 1 = 0"))
            Dim row As DataRow = _Table.NewRow()
            For Each col As DataColumn In _Table.Columns
                row(col) = If(col.DataType Is GetType(String), String.Empty, Activator.CreateInstance(col.DataType))
            Next
            _Table.Rows.Add(row)
            EditingState = BusinessEditingState.Adding
            RaiseEvent CurrentRowChanged(Me, EventArgs.Empty)
        End Sub

        Public Sub Edit()
            EditingState = BusinessEditingState.Editing
        End Sub

        Public Function Undo(ByVal UndoType As BusinessUndoType) As SaveUndoResult
            If UndoType = BusinessUndoType.All Then
                _Table.RejectChanges()
            ElseIf CurrentRow IsNot Nothing Then
                CurrentRow.RejectChanges()
            End If
            EditingState = BusinessEditingState.Idle
            RaiseEvent CurrentRowChanged(Me, EventArgs.Empty)
            Return SaveUndoResult.Success
        End Function

        ''' <summary>Stores the current row with an INSERT or UPDATE; an empty required field stores nothing.</summary>
        Public Function Save() As SaveUndoResult
            Dim row As DataRow = CurrentRow
            Dim missing As New List(Of String)
            For Each field As String In RequiredFields
                If String.IsNullOrWhiteSpace(row(field).ToString()) Then missing.Add(field)
            Next
            If missing.Count > 0 Then
                MessageBox.Show(Localization.RetrieveTextValue(ParentContainer.BrokenRulesAlertTextKey) & Environment.NewLine & String.Join(Environment.NewLine, missing),
                                Localization.RetrieveTextValue(ParentContainer.BrokenRulesAlertTitleKey), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return SaveUndoResult.Failed
            End If
            If Not String.IsNullOrEmpty(RowVersionOrTimestampColumn) Then row(RowVersionOrTimestampColumn) = CInt(row(RowVersionOrTimestampColumn)) + 1

            Dim cmd As New SqlCommand
            Dim names As New List(Of String)
            For Each col As DataColumn In _Table.Columns
                If col.ColumnName <> PrimaryKeyField Then
                    names.Add(col.ColumnName)
                    cmd.Parameters.AddWithValue("@" & col.ColumnName, row(col))
                End If
            Next
            If row.RowState = DataRowState.Added Then
                cmd.CommandText = "INSERT INTO " & TableName & " (" & String.Join(", ", names) & ") VALUES (@" &
                                  String.Join(", @", names) & "); SELECT last_insert_rowid()"
                row(PrimaryKeyField) = DataBasics.DataSources(0).ExecuteScalar(cmd)
            Else
                cmd.CommandText = "UPDATE " & TableName & " SET " & String.Join(", ", names.Select(Function(n) n & " = @" & n)) &
                                  " WHERE " & PrimaryKeyField & " = @pk"
                cmd.Parameters.AddWithValue("@pk", row(PrimaryKeyField))
                DataBasics.DataSources(0).ExecuteNonQuery(cmd)
            End If
            row.AcceptChanges()
            EditingState = BusinessEditingState.Idle
            Return SaveUndoResult.Success
        End Function

        ''' <summary>Deletes the current row from the database after a Yes to the parent form's delete question; returns the rows deleted.</summary>
        Public Function DeleteCurrentRow(ByVal SkipConfirmation As Boolean) As Integer
            If Not SkipConfirmation AndAlso MessageBox.Show(Localization.RetrieveTextValue(ParentContainer.AutoDeleteMessageKey), Localization.RetrieveTextValue(ParentContainer.AutoDeleteTitleKey),
                                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return 0
            Dim cmd As New SqlCommand("DELETE FROM " & TableName & " WHERE " & PrimaryKeyField & " = @pk")
            cmd.Parameters.AddWithValue("@pk", CurrentRow(PrimaryKeyField))
            Dim count As Integer = DataBasics.DataSources(0).ExecuteNonQuery(cmd)
            _Table.Rows.Remove(CurrentRow)
            RaiseEvent CurrentRowChanged(Me, EventArgs.Empty)
            Return count
        End Function

    End Class

End Namespace
