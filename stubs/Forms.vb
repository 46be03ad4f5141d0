' Stand-in for the framework's Windows Forms layer: the standard form, the bound and themed
' controls as plain Windows Forms controls keeping the designer's properties, and list filling.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports MicroFour.StrataFrame.Business
Imports MicroFour.StrataFrame.Data

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Enum ApplicationThemeName
        WinXP
        msop
    End Enum

    Public Enum ApplicationThemeSupport
        UseThemedControl
        ExcludedComponents
    End Enum

    Public Class ThemeProperties
        Public Property BorderColor As Color = SystemColors.ControlDark
    End Class

    Public NotInheritable Class ApplicationTheme
        Public Shared Property Theme As ApplicationThemeName
        Public Shared ReadOnly Property ThemeProperties As New ThemeProperties
    End Class

    ''' <summary>Sets the application's theme.</summary>
    Public Class DefaultApplicationTheme
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property SynchronizingObject As ISynchronizeInvoke

        Public Property Theme As ApplicationThemeName
            Get
                Return ApplicationTheme.Theme
            End Get
            Set(ByVal value As ApplicationThemeName)
                ApplicationTheme.Theme = value
            End Set
        End Property
    End Class

    ''' <summary>A form whose Save and Undo act on its primary business object.</summary>
    Public Class StandardForm
        Inherits Form

        Public Property AutoDeleteMessageKey As String
        Public Property AutoDeleteTitleKey As String
        Public Property AutoSaveChangesMessageKey As String
        Public Property AutoSaveChangesTitleKey As String
        Public Property BrokenRulesAlertTextAdditionalRowsKey As String
        Public Property BrokenRulesAlertTextKey As String
        Public Property BrokenRulesAlertTitleKey As String
        Public Property ErrorProviderRequiredFieldDescKey As String
        Public Property RegistryRepositoryKey As String
        Public Property PrimaryBusinessObject As BusinessLayer

        Public ReadOnly Property EditingState As BusinessEditingState
            Get
                Return PrimaryBusinessObject.EditingState
            End Get
        End Property

        Public Function Save() As SaveUndoResult
            Return PrimaryBusinessObject.Save()
        End Function

        Public Function Undo() As SaveUndoResult
            Return PrimaryBusinessObject.Undo(BusinessUndoType.CurrentRowOnly)
        End Function

        ''' <summary>
        ''' Mono does not make a form an MDI container when an MdiClient is added to its controls, as
        ''' .NET Framework does; the added client is made the form's MDI client here, as Mono's own
        ''' IsMdiContainer does with the client it creates.
        ''' </summary>
        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is MdiClient AndAlso Not IsMdiContainer Then
                Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                GetType(Form).GetField("mdi_container", flags).SetValue(Me, e.Control)
                e.Control.SendToBack()
                GetType(MdiClient).GetMethod("SetParentText", flags).Invoke(e.Control, New Object() {True})
            End If
        End Sub
    End Class

    Friend Interface IBoundControl
        Property BindingField As String
        Property BindingProperty As String
        Property BusinessObject As BusinessLayer
    End Interface

    ''' <summary>Keeps a bound control's BindingProperty and its business object's BindingField alike.</summary>
    Friend Class FieldBinding

        Private ReadOnly _Control As IBoundControl
        Private WithEvents _Source As BusinessLayer
        Private _Writing As Boolean = True

        Public Sub New(ByVal Control As IBoundControl)
            _Control = Control
        End Sub

        ''' <summary>Runs an action with writes to the business object held back.</summary>
        Public Sub Run(ByVal Action As Action)
            _Writing = False
            Action()
            _Writing = True
        End Sub

        ''' <summary>Shows the business object's current row in the control.</summary>
        Public Sub Read() Handles _Source.CurrentRowChanged
            _Source = _Control.BusinessObject
            If _Source Is Nothing OrElse _Source.CurrentRow Is Nothing Then Return
            Run(Sub() CallByName(_Control, _Control.BindingProperty, CallType.Let, CallByName(_Source, _Control.BindingField, CallType.Get)))
        End Sub

        Public Sub Write()
            If _Writing AndAlso _Source IsNot Nothing AndAlso _Source.CurrentRow IsNot Nothing Then
                CallByName(_Source, _Control.BindingField, CallType.Let, CallByName(_Control, _Control.BindingProperty, CallType.Get))
            End If
        End Sub

    End Class

    Public Class Textbox
        Inherits System.Windows.Forms.TextBox
        Implements IBoundControl

        Private ReadOnly _Binding As New FieldBinding(Me)

        Public Property BindingField As String Implements IBoundControl.BindingField
        Public Property BindingProperty As String = "Text" Implements IBoundControl.BindingProperty
        Public Property BusinessObject As BusinessLayer Implements IBoundControl.BusinessObject
        Public Property BindingEditable As Boolean
        Public Property BusinessObjectEvaluated As Boolean
        ''' <summary>
        ''' This stub never makes the box read-only. The framework's bound controls follow their
        ''' business object's editing state unless IgnoreManageReadOnlyState is set.
        ''' </summary>
        Public Property IgnoreManageReadOnlyState As Boolean

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            _Binding.Read()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _Binding.Write()
        End Sub
    End Class

    Public Class CheckBox
        Inherits System.Windows.Forms.CheckBox
        Implements IBoundControl

        Private ReadOnly _Binding As New FieldBinding(Me)

        Public Property BindingField As String Implements IBoundControl.BindingField
        Public Property BindingProperty As String = "Checked" Implements IBoundControl.BindingProperty
        Public Property BusinessObject As BusinessLayer Implements IBoundControl.BusinessObject
        Public Property BusinessObjectEvaluated As Boolean
        ''' <summary>
        ''' Only stored here, so the check box keeps its designer text. The framework's controls
        ''' take their text from the localized value of this key.
        ''' </summary>
        Public Property LocalizationKey As String
        Public Property ParentContainer As ContainerControl

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            _Binding.Read()
        End Sub

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            _Binding.Write()
        End Sub
    End Class

    ''' <summary>Lists an enum's values, or the rows of a business object's fill method, and binds one property.</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox
        Implements IBoundControl

        Private ReadOnly _Binding As New FieldBinding(Me)

        Public Event ListPopulating(ByVal e As ListPopulatingEventArgs)

        Public Property BindingField As String Implements IBoundControl.BindingField
        Public Property BindingProperty As String = "SelectedValue" Implements IBoundControl.BindingProperty
        Public Property BusinessObject As BusinessLayer Implements IBoundControl.BusinessObject
        Public Property BusinessObjectEvaluated As Boolean
        Public Property ParentContainer As ContainerControl
        Public Property PopulationType As ListPopulationType
        Public Property PopulationEnumName As String
        Public Property PopulationDataSourceSettings As ListPopulationSettings

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            _Binding.Run(AddressOf Populate)
            _Binding.Read()
        End Sub

        Private Sub Populate()
            Dim items As New List(Of KeyValuePair(Of String, Object))
            Dim settings As ListPopulationSettings = PopulationDataSourceSettings
            If PopulationType = ListPopulationType.Enum Then
                For Each value As Object In [Enum].GetValues(ListPopulationSettings.FindType(PopulationEnumName))
                    items.Add(New KeyValuePair(Of String, Object)(value.ToString(), value))
                Next
            Else
                For Each row As DataRow In settings.Execute(Sub(e) RaiseEvent ListPopulating(e)).Rows
                    items.Add(New KeyValuePair(Of String, Object)(settings.Format(settings.FormatString, row), row(settings.ValueMember)))
                Next
            End If
            DisplayMember = "Key"
            ValueMember = "Value"
            DataSource = items
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            _Binding.Write()
        End Sub

        Protected Overrides Sub OnSelectedValueChanged(ByVal e As EventArgs)
            MyBase.OnSelectedValueChanged(e)
            _Binding.Write()
        End Sub
    End Class

    Public Class RowPopulatingEventArgs
        Inherits EventArgs
        Public Property ImageKey As String
    End Class

    ''' <summary>Fills itself with a row per record when it is created and on Requery.</summary>
    Public Class ListView
        Inherits System.Windows.Forms.ListView

        Public Event ListPopulating(ByVal e As ListPopulatingEventArgs)
        Public Event RowPopulating(ByVal e As RowPopulatingEventArgs)
        Public Event AfterRequery()

        Public Property AutoColumnSort As Boolean
        Public Property DefaultSortColumn As Integer
        Public Property ParentContainer As ContainerControl
        Public Property PopulationDataSourceSettings As ListViewPopulationSettings

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            Requery()
        End Sub

        Public Sub Requery()
            Dim settings As ListViewPopulationSettings = PopulationDataSourceSettings
            Items.Clear()
            For Each row As DataRow In settings.Execute(Sub(e) RaiseEvent ListPopulating(e)).Rows
                Dim item As New ListViewItem(settings.FormatColumns.Select(Function(c) settings.Format(c.FormatString, row)).ToArray())
                Dim args As New RowPopulatingEventArgs
                item.Tag = row(settings.ValueMember)
                RaiseEvent RowPopulating(args)
                item.ImageKey = args.ImageKey
                Items.Add(item)
            Next
            If ListViewItemSorter IsNot Nothing Then Sort()
            RaiseEvent AfterRequery()
        End Sub
    End Class

    ''' <summary>Orders list rows by one column's text.</summary>
    Public Class ListViewColumnSorter
        Implements IComparer

        Private _Order As SortOrder
        Private _Column As Integer

        Public Sub New(ByVal Order As SortOrder, ByVal Column As Integer)
            SetSort(Order, Column)
        End Sub

        Public Sub SetSort(ByVal Order As SortOrder, ByVal Column As Integer)
            _Order = Order
            _Column = Column
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim result As Integer = String.Compare(CType(x, ListViewItem).SubItems(_Column).Text, CType(y, ListViewItem).SubItems(_Column).Text)
            Return If(_Order = SortOrder.Descending, -result, result)
        End Function
    End Class

    ''' <summary>A header band showing a title, a detail text and an image.</summary>
    Public Class GradientFormHeader
        Inherits Control

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
            BackColor = Color.White
        End Sub

        Public Property Title As String
        Public Property DetailText As String
        Public Property HeaderImage As Image
        Public Property DetailTextLocalizationKey As String
        Public Property TitleLocalizationKey As String
        Public Property PropertyToLocalize As String
        Public Property ParentContainer As ContainerControl
        Public Property UseAlternateThemeColors As Boolean

        ''' <summary>
        ''' Paints the title and detail text on a plain white background. The framework's header
        ''' draws a gradient, and this stub ignores UseAlternateThemeColors and both localization
        ''' keys.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If HeaderImage IsNot Nothing Then e.Graphics.DrawImage(HeaderImage, Width - HeaderImage.Width - 10, 10)
            Using bold As New Font(Font, FontStyle.Bold)
                e.Graphics.DrawString(Title, bold, Brushes.Black, 10, 10)
            End Using
            e.Graphics.DrawString(DetailText, Font, Brushes.Black, 20, 32)
        End Sub
    End Class

    Public Class ThemedGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public Property Title As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property FillBody As Boolean
        Public Property LocalizationKey As String
        Public Property ParentContainer As ContainerControl
        Public Property ThemeSupport As ApplicationThemeSupport
        Public Property TitleHeadingGradientBegin As Color
        Public Property TitleHeadingGradientDirection As LinearGradientMode
        Public Property TitleStyle As ThemedGroupBoxTitleType
        Public Property TitleTextColor As Color
        Public Property TransparentBackground As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ThemedPanel
        Inherits Panel
        ''' <summary>
        ''' Kept but unused here, so the panel paints as a plain Windows Forms panel rather than
        ''' with the framework's theme colors.
        ''' </summary>
        Public Property RenderAsSolidBackground As Boolean
    End Class

    Public Class ThemedMenuStrip
        Inherits MenuStrip
    End Class

    Public Class ThemedToolStrip
        Inherits ToolStrip

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
        End Sub
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
        Public Property IgnoreManageReadOnlyState As Boolean
        ''' <summary>
        ''' Only stored here, so the label keeps its designer text. The framework's labels take
        ''' their text from the localized value of this key.
        ''' </summary>
        Public Property LocalizationKey As String
        Public Property ParentContainer As ContainerControl
    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
        ''' <summary>
        ''' Only stored here, as on Label. The framework localizes the button's text from this key.
        ''' </summary>
        Public Property LocalizationKey As String
        Public Property ParentContainer As ContainerControl
    End Class

End Namespace
