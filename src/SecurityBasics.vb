Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Settings shared by the whole program.
''' </summary>
Public NotInheritable Class SecurityBasics

    Private Shared ReadOnly _Salt As Byte() = Encoding.UTF8.GetBytes("MicroFour.StrataFrame.Security")

    ''' <summary>
    ''' When set, registry settings are kept under HKEY_CURRENT_USER.
    ''' </summary>
    Public Shared ForceCurrentUserOnRegistrySettings As Boolean = False

    Public Shared ReadOnly Property UserAuthenticationKey As Byte()
    Public Shared ReadOnly Property UserAuthenticationVector As Byte()

    ''' <summary>
    ''' Derives the key and initialization vector used for user authentication from a project's
    ''' security key.
    ''' </summary>
    Public Shared Sub SetSecurityKeyAndVectorForUserAuthentication(ByVal SecurityKey As String)
        Using objDerive As New Rfc2898DeriveBytes(SecurityKey, _Salt, 1000)
            _UserAuthenticationKey = objDerive.GetBytes(32)
            _UserAuthenticationVector = objDerive.GetBytes(16)
        End Using
    End Sub

End Class
