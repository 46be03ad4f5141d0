' Adds, edits or copies one security permission record held in the form's permissions business
' object. The constructor picks the mode: copy adds a row filled from a source record; a key below
' 1 adds a blank row seeded with the project, the category and the denied action remembered in the
' registry; any other key loads that record and edits it. On first activation, and on each later
' selection change, the message-or-key textbox is enabled or limited to suit the chosen denied
' action. Save and Cancel close the dialog only when the save or undo succeeds.
Imports MicroFour.StrataFrame.UI.Windows.Forms
Imports MicroFour.StrataFrame.Security.BusinessObjects
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Win32

Public Class PermissionEditor
    Inherits StandardForm
    Implements SecurityDialog.IPermissionForm

    ''' <summary>
    ''' Registry value name that stores the last chosen denied action, written when the dropdown
    ''' closes and read back as the default for new permissions.
    ''' </summary>
    Private Const DeniedActionKey As String = "SelectedPermissionDeniedAction"

    ''' <summary>
    ''' Stays False until first activation, so SetMessageTextBoxStatus ignores selection changes
    ''' raised before the form is shown.
    ''' </summary>
    Private _FormLoaded As Boolean = False
    Private _IsCopy As Boolean = False
    ''' <summary>
    ''' Feeds the first parameter of the category list query each time that list populates.
    ''' </summary>
    Private _ProjectPK As Integer = 0


    Public Sub New(ByVal ProjectPK As Integer, ByVal ItemPK As Integer, ByVal Category As String)
        Me.New(ProjectPK, ItemPK, Category, False)
    End Sub


    Public Sub New(ByVal ProjectPK As Integer, ByVal ItemPK As Integer, ByVal Category As String, ByVal IsCopy As Boolean)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        If SecurityBasics.ForceCurrentUserOnRegistrySettings Then
            Me.Registry.RegistryKey = "HKEY_CURRENT_USER\Software\MicroFour\StrataFrameSecurity\"
        End If

        _ProjectPK = ProjectPK

        ' Copy mode ignores Category and ProjectPK, because the category and the project key both
        ' come from the source item.
        If IsCopy Then
            _IsCopy = IsCopy
            Me.PermissionsBO.Add()
            CopyPermissionDetails(ItemPK)
        Else
            ' A key of zero or less means a new permission. For example, ItemPK 0 with Category
            ' Nothing leaves the category as Add created it, but ProjectPK is still stored.
            If ItemPK < 1 Then
                Me.PermissionsBO.Add()
                If Category IsNot Nothing Then
                    Me.PermissionsBO.pm_Category = Category
                End If
                Me.PermissionsBO.pm_sproj_pk = ProjectPK
                'First time entry, see if we should default to last permission value
                Me.PermissionsBO.pm_BlockedAction = CType(Me.Registry.ReadInt32(DeniedActionKey, 0), DeniedActions)
            Else
                ' The record must be filled before Edit so there is a current row to put into edit
                ' mode.
                Me.PermissionsBO.FillByPrimaryKey(ItemPK)
                Me.PermissionsBO.Edit()
            End If
        End If

        If ApplicationTheme.Theme <> ApplicationThemeName.WinXP Then
            lblLeaveBlank.ForeColor = ApplicationTheme.ThemeProperties.BorderColor
        End If
    End Sub
    
    ''' <summary>
    ''' Loads the source into a separate business object that is disposed afterwards, then copies
    ''' its fields into the form's newly added row.
    ''' </summary>
    Private Sub CopyPermissionDetails(ByVal SourceItemPK As Integer)
        Using Permission As New SFSPermissionsBO
            Permission.FillByPrimaryKey(SourceItemPK)

            PermissionsBO.pm_AlwaysAuditApp = Permission.pm_AlwaysAuditApp
            PermissionsBO.pm_AlwaysAuditData = Permission.pm_AlwaysAuditData
            PermissionsBO.pm_BlockedAction = Permission.pm_BlockedAction
            PermissionsBO.pm_BlockedMsgOrKey = Permission.pm_BlockedMsgOrKey
            PermissionsBO.pm_Category = Permission.pm_Category
            PermissionsBO.pm_Description = Permission.pm_Description
            PermissionsBO.pm_Key = Permission.pm_Key
            PermissionsBO.pm_sproj_pk = Permission.pm_sproj_pk
        End Using
    End Sub

    Private Sub SetMessageTextBoxStatus()
        If _FormLoaded Then
            Dim SelectedDeniedAction As DeniedActions = CType(cboDeniedAction.SelectedValue, DeniedActions)
            ' The key box allows one character, so longer text is cleared before MaxLength drops
            ' to 1. For example, "ab" becomes empty while "a" is kept.
            If SelectedDeniedAction = DeniedActions.DisplayKeyBox Then
                txtMessageOrKey.Enabled = True
                If txtMessageOrKey.Text.Length > 1 Then
                    txtMessageOrKey.Text = String.Empty
                End If
                txtMessageOrKey.MaxLength = 1
            ElseIf SelectedDeniedAction = DeniedActions.DisplayMessageBox Or SelectedDeniedAction = DeniedActions.StatusBarText Then
                txtMessageOrKey.Enabled = True
                txtMessageOrKey.MaxLength = 32767
            Else
                ' Other actions use no text, so the box is disabled and emptied.
                txtMessageOrKey.Enabled = False
                txtMessageOrKey.Text = String.Empty
            End If
        End If
    End Sub

    Public Shared Function Create(ByVal ProjectPK As Integer, ByVal ItemPK As Integer, ByVal Category As String, ByVal IsCopy As Boolean) As SecurityDialog.IPermissionForm
        Return New PermissionEditor(ProjectPK, ItemPK, Category, IsCopy)
    End Function

    Private ReadOnly Property IPermissionForm_PermissionsBO() As BusinessObjects.SFSPermissionsBO Implements SecurityDialog.IPermissionForm.PermissionsBO
        Get
            Return Me.PermissionsBO
        End Get
    End Property

#Region " Form Event Handlers "

    Private Sub PermissionEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.ghMain
            ' Copy is tested first because a copied record is also in the Adding state.
            If _IsCopy Then
                .Title = Localization.RetrieveTextValue("SFSTLabel - Copy Permission")
            ElseIf Me.EditingState = BusinessEditingState.Adding Then
                .Title = Localization.RetrieveTextValue("SFSTLabel - Add New Permission")
            Else
                .Title = Localization.RetrieveTextValue("SFSTLabel - Edit Permission")
            End If
        End With

        gbAuditing.Title = Localization.RetrieveTextValue("SFSTLabel - Auditing") & " / " & Localization.RetrieveTextValue("SFSTText - Read Only")
    End Sub

    Private Sub PermissionEditor_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Need to catch the 'activate' event of the form since by then most of the form stuff is 
        'performed to some degree, and focusing on something explicitly fires the 'GetFocus' event 
        'of the container if not already active
        If _FormLoaded = False Then
            'Focus on first tab index control
            txtKey.Focus()
            ' The flag must be set before the call, or SetMessageTextBoxStatus would return
            ' without acting.
            _FormLoaded = True
            SetMessageTextBoxStatus()
        End If
    End Sub

#End Region

#Region " Button Event Handlers "

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' When the save fails, DialogResult is left unset and the dialog stays open for
        ' correction.
        If Me.Save = SaveUndoResult.Success Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If Me.Undo = SaveUndoResult.Success Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
    End Sub
#End Region

#Region " List Population "

    Private Sub cboCategory_ListPopulating(ByVal e As MicroFour.StrataFrame.UI.ListPopulatingEventArgs) Handles cboCategory.ListPopulating
        e.Parameters(0).Value = _ProjectPK
    End Sub
#End Region

    Private Sub cboDeniedAction_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDeniedAction.DropDownClosed
        ' Written only when the dropdown closes, so a selection made without opening the list does
        ' not update the remembered default.
        Me.Registry.WriteValue(DeniedActionKey, CInt(cboDeniedAction.SelectedValue))
    End Sub

    Private Sub cboDeniedAction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDeniedAction.SelectedIndexChanged
        SetMessageTextBoxStatus()
    End Sub

End Class
