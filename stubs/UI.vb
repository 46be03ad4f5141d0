' Stand-in for the framework's UI basics: localized texts from the program's Localization.txt,
' and the settings that fill a list from a business object.
Imports System.IO
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    Public Enum ListPopulationType
        DataSource
        [Enum]
    End Enum

    Public Enum ListViewColumnPopulationType
        FormatString
    End Enum

    Public Enum ThemedGroupBoxTitleType
        Text
        Gradient
    End Enum

    ''' <summary>Texts by key from Localization.txt beside the program, one "key TAB text" a line.</summary>
    Public NotInheritable Class Localization

        Private Shared _Texts As Dictionary(Of String, String)

        ''' <summary>The key's text, or the key itself where the data has none.</summary>
        Public Shared Function RetrieveTextValue(ByVal Key As String) As String
            If _Texts Is Nothing Then
                _Texts = New Dictionary(Of String, String)
                For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Localization.txt"))
                    Dim parts() As String = line.Split(New Char() {ControlChars.Tab}, 2)
                    If parts.Length = 2 Then _Texts(parts(0)) = parts(1)
                Next
            End If
            Dim text As String = Nothing
            Return If(_Texts.TryGetValue(Key, text), text, Key)
        End Function

    End Class

    Public Class PopulationParameter
        Public Property ParameterType As Type
        Public Property Value As Object
    End Class

    Public Class ListPopulatingEventArgs
        Inherits EventArgs
        Public ReadOnly Property Parameters As New List(Of PopulationParameter)
    End Class

    Public Class ListPopulationSettings

        Public Property BusinessObjectType As String
        Public ReadOnly Property DisplayFieldNames As New List(Of String)
        Public Property DropDownFormatString As String
        Public Property FormatString As String
        ''' <summary>"Method;Type1;Type2": the fill method of the business object and its parameter types.</summary>
        Public Property MethodToExecute As String
        Public Property ValueMember As String

        ''' <summary>A type of any loaded assembly by its full name.</summary>
        Friend Shared Function FindType(ByVal TypeName As String) As Type
            Return AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType(TypeName)).First(Function(t) t IsNot Nothing)
        End Function

        ''' <summary>Creates the business object, lets the list set the method's parameters, runs the method and returns the rows.</summary>
        Friend Function Execute(ByVal OnPopulating As Action(Of ListPopulatingEventArgs)) As DataTable
            Dim parts() As String = MethodToExecute.Split(";"c)
            Dim e As New ListPopulatingEventArgs
            e.Parameters.AddRange(parts.Skip(1).Where(Function(t) t <> "").Select(Function(t) New PopulationParameter With {.ParameterType = Type.GetType(t)}))
            OnPopulating(e)
            Using bo As BusinessLayer = CType(Activator.CreateInstance(FindType(BusinessObjectType)), BusinessLayer)
                bo.GetType().GetMethod(parts(0), e.Parameters.Select(Function(p) p.ParameterType).ToArray()).Invoke(bo,
                    e.Parameters.Select(Function(p) Convert.ChangeType(p.Value, p.ParameterType)).ToArray())
                Return bo.CurrentDataTable
            End Using
        End Function

        ''' <summary>The row's DisplayFieldNames values through a format string.</summary>
        Friend Function Format(ByVal FormatText As String, ByVal Row As DataRow) As String
            Return String.Format(FormatText, DisplayFieldNames.Select(Function(f) Row(f)).ToArray())
        End Function

    End Class

    Public Class ListViewPopulationColumn
        Public Property FormatString As String
        Public Property PopulationType As ListViewColumnPopulationType
    End Class

    Public Class ListViewPopulationSettings
        Inherits ListPopulationSettings
        Public ReadOnly Property FormatColumns As New List(Of ListViewPopulationColumn)
    End Class

End Namespace
