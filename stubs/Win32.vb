' Stand-in for the framework's registry helper: values under one key through Microsoft.Win32.Registry.
Imports System.ComponentModel
Imports Microsoft.Win32

Namespace MicroFour.StrataFrame.Win32

    Public Class RegistryRepository
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>The full key name, such as "HKEY_CURRENT_USER\Software\...".</summary>
        Public Property RegistryKey As String

        Public Function ReadInt32(ByVal Name As String, ByVal DefaultValue As Integer) As Integer
            Return CInt(If(Registry.GetValue(RegistryKey, Name, DefaultValue), DefaultValue))
        End Function

        Public Sub WriteValue(ByVal Name As String, ByVal Value As Object)
            Registry.SetValue(RegistryKey, Name, Value)
        End Sub

    End Class

End Namespace
