Public Class ProjectDialog

    Inherits MicroFour.StrataFrame.UI.Windows.Forms.StandardForm

#Region " Local Variables "

    Private _SelectedPrimaryKey As Integer

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Loads the project with the given PrimaryKey for editing, or adds 
    ''' a new project when the PrimaryKey is zero or less.
    ''' </summary>
    Public Sub New(ByVal PrimaryKey As Integer)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If PrimaryKey > 0 Then
            Me.Projects.FillByPrimaryKey(PrimaryKey)
            Me.Projects.Edit()
        Else
            Me.Projects.Add()
        End If

    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property SelectedPrimaryKey() As Integer
        Get
            ' This returns zero until a save succeeds.
            Return _SelectedPrimaryKey
        End Get
    End Property

#End Region

#Region " Methods "

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Discards the pending add or edit before the dialog closes.
        Me.Projects.Undo(MicroFour.StrataFrame.Business.BusinessUndoType.All)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' On any other result DialogResult stays unset, so the dialog stays open for the user to
        ' correct the entries.
        If Me.Projects.Save() = MicroFour.StrataFrame.Data.SaveUndoResult.Success Then
            _SelectedPrimaryKey = Projects.sproj_pk
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

#End Region

End Class
