' Hosts the security editor as an MDI window in which each opened project gets one SecurityDialog
' child and a matching toolstrip button. The button's Tag holds the project key and sits after a
' separator named from that key, so both can be found again later. Clicking the button calls
' OpenDialog, which brings the existing dialog to the front instead of making a second one.
' Closing a dialog fires FormClosing, which removes its button and separator. Changing the
' database closes every child and then rebuilds the data sources.
Imports MicroFour.StrataFrame.UI
Imports MicroFour.StrataFrame.Data
Imports MicroFour.StrataFrame.Security.BusinessObjects

Public Class SecurityMain

    ''' <summary>
    ''' Added to the form's controls in OnLoad and given a white background there.
    ''' </summary>
    Private _MDIClient As New MdiClient

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' MyBase.OnLoad raises Load, so SecurityMain_Load sets the localized texts before the MDI
    ''' client is added.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        _MDIClient.BackColor = Color.White

        Me.Controls.Add(_MDIClient)
    End Sub

#Region "Create new dialogs"
    ''' <summary>
    ''' Activator.CreateInstance needs a public parameterless constructor, and the result is
    ''' converted to Form.
    ''' </summary>
    Private Sub ShowForm(ByVal FormType As Type)
        Dim objForm As Form

        objForm = Activator.CreateInstance(FormType)
        objForm.MdiParent = Me
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Passes -1 where ShowProjectProperties passes an existing project's key. On OK the project
    ''' the dialog reports is opened, and the dialog is closed and disposed on either outcome.
    ''' </summary>
    Private Sub CreateNewProject()

        Dim objDialog As New ProjectDialog(-1)

        If objDialog.ShowDialog = DialogResult.OK Then
            OpenDialog(objDialog.SelectedPrimaryKey)
        End If

        objDialog.Close()
        objDialog.Dispose()
    End Sub

    Private Sub ShowProjectSelectionDialog()

        Dim objDialog As New ProjectOpenDialog

        If objDialog.ShowDialog = DialogResult.OK Then
            OpenDialog(objDialog.SelectedPrimaryKey)
        End If

        objDialog.Close()
        objDialog.Dispose()
    End Sub

    ''' <summary>
    ''' Compares the exact type, not inheritance, so a subclass of SecurityDialog never counts as
    ''' the project's open dialog.
    ''' </summary>
    Private Sub OpenDialog(ByVal ProjectPK As Integer)

        Dim objForm As Form
        Dim objDialog As SecurityDialog

        For Each objForm In Me.MdiChildren

            If objForm.GetType Is GetType(SecurityDialog) Then
                If CType(objForm, SecurityDialog).ProjectPK = ProjectPK Then
                    objForm.Activate()
                    Exit Sub
                End If
            End If

        Next

        ' The dialog gets two callbacks, one to show this project's properties and one to create
        ' the permission editor.
        objDialog = New SecurityDialog(ProjectPK, AddressOf ShowProjectProperties, AddressOf PermissionEditor.Create)
        objDialog.MdiParent = Me
        ' The closing handler is attached before Show, so the button added next is removed
        ' whenever this dialog closes.
        AddFormHandlers(objDialog)
        AddFormToToolstrip(ProjectPK)
        objDialog.Show()

    End Sub

    ''' <summary>
    ''' The button text is the project's name, loaded through SFSProjectsBO. For key 7 the separator
    ''' is named "ToolSep_7", and RemoveToolstripButton finds it by that name.
    ''' </summary>
    Private Sub AddFormToToolstrip(ByVal ProjectPK As Integer)

        Dim objButton As New ToolStripButton(My.Resources.lock)
        Dim objSeparator As New ToolStripSeparator()

        Using objProject As New SFSProjectsBO

            objProject.FillByPrimaryKey(ProjectPK)

            objButton.Text = objProject.sproj_Name
            objButton.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            objButton.Tag = ProjectPK

            objSeparator.Name = "ToolSep_" & ProjectPK.ToString

            AddButtonHandlers(objButton)

            tsMain.Items.Add(objSeparator)
            tsMain.Items.Add(objButton)

        End Using

    End Sub


    ''' <summary>
    ''' On OK the project's security key is applied for user authentication. The button is then
    ''' rebuilt so a renamed project shows its new name; the rebuilt button goes to the end of the
    ''' toolstrip.
    ''' </summary>
    Private Sub ShowProjectProperties(ByVal ProjectPK As Integer)

        Using objDialog As New ProjectDialog(ProjectPK)

            If objDialog.ShowDialog = DialogResult.OK Then

                SecurityBasics.SetSecurityKeyAndVectorForUserAuthentication(objDialog.Projects.sproj_SecurityKey)

                RemoveToolstripButton(ProjectPK)
                AddFormToToolstrip(ProjectPK)
            End If

        End Using

    End Sub

    ''' <summary>
    ''' Removes only the first item whose Tag converts to ProjectPK, then the separator by its name.
    ''' If nothing matches, nothing is removed.
    ''' </summary>
    Private Sub RemoveToolstripButton(ByVal ProjectPK As Integer)

        Dim objItem As ToolStripItem
        Dim intLoop As Integer
        Dim bolFound As Boolean = False
        Dim intMax As Integer = tsMain.Items.Count - 1

        For intLoop = 0 To intMax
            objItem = tsMain.Items(intLoop)

            Try
                ' Tags that can't be converted to Integer throw, and the empty Catch skips that
                ' item. After Exit For, intLoop still holds the matching index used by RemoveAt.
                If CInt(objItem.Tag) = ProjectPK Then
                    bolFound = True
                    Exit For
                End If
            Catch ex As Exception

            End Try

        Next

        If bolFound Then
            tsMain.Items.RemoveAt(intLoop)
            tsMain.Items.RemoveByKey("ToolSep_" & ProjectPK.ToString)
        End If

    End Sub
#End Region

#Region "Handlers"
    ''' <summary>
    ''' The sender is always a SecurityDialog, because AddFormHandlers is the only place this
    ''' handler is attached.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim objDialog As SecurityDialog

        objDialog = CType(sender, SecurityDialog)

        RemoveToolstripButton(objDialog.ProjectPK)

    End Sub

    Private Sub HandleToolstripButtonClicked(ByVal sender As Object, ByVal e As EventArgs)

        Dim objButton As ToolStripButton
        objButton = CType(sender, ToolStripButton)

        ' The Tag set in AddFormToToolstrip is converted back to the project key. OpenDialog
        ' activates that project's open dialog.
        OpenDialog(CType(objButton.Tag, Integer))
        objButton = Nothing
    End Sub

    Private Sub AddFormHandlers(ByVal NewForm As SecurityDialog)

        AddHandler NewForm.FormClosing, AddressOf HandleFormClosing

    End Sub
    Private Sub AddButtonHandlers(ByVal NewButton As ToolStripButton)

        AddHandler NewButton.Click, AddressOf HandleToolstripButtonClicked

    End Sub

#End Region

#Region "Control handlers"

    ''' <summary>
    ''' Each menu, toolstrip item and the window title takes its text from a localization key.
    ''' </summary>
    Private Sub SecurityMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        tsMain_New.Text = Localization.RetrieveTextValue("SFSTText - New")
        tsMain_Open.Text = Localization.RetrieveTextValue("SFSTText - Open")

        tsMain_New.ToolTipText = Localization.RetrieveTextValue("SFST_TT - New")
        tsMain_Open.ToolTipText = Localization.RetrieveTextValue("SFST_TT - Open")

        mhHelp.Text = Localization.RetrieveTextValue("SFSTText - Help")
        mhFile.Text = Localization.RetrieveTextValue("SFSTText - File")
        msi_help_about.Text = Localization.RetrieveTextValue("SFSTLabel - About")

        msi_File_New.Text = Localization.RetrieveTextValue("SFSTText - New Project")
        msi_File_Open.Text = Localization.RetrieveTextValue("SFSTText - Open Project")
        msi_file_ChangeDatabase.Text = Localization.RetrieveTextValue("SFSTText - ChangeConnection")
        msi_File_Exit.Text = Localization.RetrieveTextValue("SFSTText - Exit")

        Text = Localization.RetrieveTextValue("SFSTText - SecurityEditorTitle")

    End Sub

    Private Sub msi_file_ChangeDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles msi_file_ChangeDatabase.Click

        ' Runs only when the connection chooser returns True. Closing each child fires its
        ' FormClosing handler, so its toolstrip button goes with it.
        If ConnectionManager.ShowAvailableConnectionStrings() Then
            Dim fm As Form

            For Each fm In Me.MdiChildren
                fm.Close()
                fm.Dispose()
            Next

            ConnectionManager.SetConnections()

            ' Copies the first data source's connection string but changes its catalog, so
            ' "Initial Catalog=App" becomes "Initial Catalog=StrataFrameInternal". The result is
            ' registered under that same key.
            Dim objInternalConnection As New System.Data.SqlClient.SqlConnectionStringBuilder(DataBasics.DataSources(0).ConnectionString)
            objInternalConnection.InitialCatalog = "StrataFrameInternal"

            DataBasics.DataSources.Add(New SqlDataSourceItem("StrataFrameInternal", objInternalConnection.ToString))

        End If

    End Sub

    Private Sub msi_File_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msi_File_New.Click
        CreateNewProject()
    End Sub

    Private Sub tsi_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_New.Click
        CreateNewProject()
    End Sub

    Private Sub tsi_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain_Open.Click
        ShowProjectSelectionDialog()
    End Sub
    Private Sub msi_File_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msi_File_Open.Click
        ShowProjectSelectionDialog()
    End Sub

    Private Sub msi_help_about_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msi_help_about.Click
        ' Shows the window title with the application version under it.
        MessageBox.Show(Text & Environment.NewLine & My.Application.Info.Version.ToString(), Text)
    End Sub

    Private Sub msi_File_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msi_File_Exit.Click
        Me.Close()
    End Sub

#End Region

End Class
