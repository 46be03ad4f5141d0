''' <summary>
''' A modal picker that lists projects in a sortable list view and reports the chosen row's key
''' through SelectedPrimaryKey once it closes with OK. Selecting a row stores its key and enables
''' Open, Edit and Delete together. New and Edit open a ProjectDialog and requery the list only if
''' that dialog returns OK.
''' </summary>
Public Class ProjectOpenDialog

    Private _ListSorter As UI.Windows.Forms.ListViewColumnSorter = New UI.Windows.Forms.ListViewColumnSorter(SortOrder.Ascending, 1)
    ''' <summary>
    ''' Stays 0 until a row is selected and is not cleared when the selection is lost.
    ''' </summary>
    Private _SelectedPrimaryKey As Integer = 0

    Public Sub New()

        InitializeComponent()

        lstProjects.ListViewItemSorter = _ListSorter
        lstProjects.Sort()

    End Sub

    Public ReadOnly Property SelectedPrimaryKey As Integer
        Get
            Return _SelectedPrimaryKey
        End Get
    End Property
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        ' The row's Tag holds its key; this relies on SetButtons disabling Delete while nothing is
        ' selected.
        Projects.FillByPrimaryKey(lstProjects.SelectedItems(0).Tag)
        ' The list is requeried only when the delete returns a count above zero.
        If Projects.DeleteCurrentRow(False) > 0 Then
            lstProjects.Requery()
        End If

    End Sub
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

        ShowProjectEditDialog(lstProjects.SelectedItems(0).Tag)

    End Sub
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click

        ShowNewProjectDialog()

    End Sub

    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click

        ' Returns whatever key the last selection stored.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
    Private Sub lstProjects_AfterRequery() Handles lstProjects.AfterRequery

        SetButtons()

    End Sub
    Private Sub lstProjects_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstProjects.ColumnClick

        ' Always ascending, so clicking the same header again never reverses the order.
        _ListSorter.SetSort(SortOrder.Ascending, e.Column)

        lstProjects.ListViewItemSorter = _ListSorter
        lstProjects.Sort()


    End Sub

    Private Sub lstProjects_DoubleClick(sender As Object, e As EventArgs) Handles lstProjects.DoubleClick

        If lstProjects.SelectedItems.Count > 0 Then

            _SelectedPrimaryKey = lstProjects.SelectedItems(0).Tag
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub
    Private Sub lstProjects_RowPopulating(ByVal e As UI.Windows.Forms.RowPopulatingEventArgs) Handles lstProjects.RowPopulating

        e.ImageKey = "lock.png"

    End Sub

    Private Sub lstProjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstProjects.SelectedIndexChanged

        ' Any exception from SetButtons or from reading the Tag is swallowed, leaving the previous
        ' key in place.
        Try

            SetButtons()

            If lstProjects.SelectedItems.Count > 0 Then
                _SelectedPrimaryKey = lstProjects.SelectedItems(0).Tag
            End If

        Catch ex As Exception

        End Try

    End Sub
    Private Sub ProjectOpenDialog_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        lstProjects.Columns(1).Text = UI.Localization.RetrieveTextValue("SFSTText - Project Name")

    End Sub
    Private Sub SetButtons()

        cmdOpen.Enabled = lstProjects.SelectedItems.Count > 0
        cmdDelete.Enabled = cmdOpen.Enabled
        cmdEdit.Enabled = cmdOpen.Enabled

    End Sub
    Private Sub ShowNewProjectDialog()

        ' A key of -1 opens the edit dialog for a new project.
        ShowProjectEditDialog(-1)

    End Sub
    Private Sub ShowProjectEditDialog(ByVal PrimaryKey As Integer)

        Dim objDialog As New ProjectDialog(PrimaryKey)

        If objDialog.ShowDialog() = DialogResult.OK Then

            lstProjects.Requery()

        End If

        ' Runs whatever the result, since ShowDialog leaves the form undisposed.
        objDialog.Close()
        objDialog.Dispose()

    End Sub

End Class
