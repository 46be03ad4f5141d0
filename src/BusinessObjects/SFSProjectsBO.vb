Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MicroFour.StrataFrame.Business

Namespace BusinessObjects

    ''' <summary>
    ''' The security projects.
    ''' </summary>
    Public Class SFSProjectsBO
        Inherits BusinessLayer

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Designer constructor: passing the container to the base lets the object sit among a
        ''' form's components.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

#End Region

#Region " Table "

        Protected Overrides ReadOnly Property TableName() As String
            Get
                ' Must match the literal table name in FillAll.
                Return "SFSProjects"
            End Get
        End Property

        Protected Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                ' SFSPermissionsBO.pm_sproj_pk holds this value, and SecurityDialog fills by it to
                ' find a project's name.
                Return "sproj_pk"
            End Get
        End Property

        Protected Overrides ReadOnly Property RequiredFields() As String()
            Get
                ' sproj_Name is the only required field, and SecurityDialog shows it as its window
                ' title.
                Return New String() {"sproj_Name"}
            End Get
        End Property

#End Region

#Region " Fields "

        Public Property sproj_pk() As Integer
            Get
                Return CInt(Item("sproj_pk"))
            End Get
            Set(ByVal value As Integer)
                Item("sproj_pk") = value
            End Set
        End Property

        Public Property sproj_Name() As String
            Get
                ' CStr throws InvalidCastException on DBNull, and so does CInt in the integer
                ' getters, so each column is expected to be non-null.
                Return CStr(Item("sproj_Name"))
            End Get
            Set(ByVal value As String)
                Item("sproj_Name") = value
            End Set
        End Property

        Public Property sproj_Description() As String
            Get
                Return CStr(Item("sproj_Description"))
            End Get
            Set(ByVal value As String)
                Item("sproj_Description") = value
            End Set
        End Property

        Public Property sproj_SecurityKey() As String
            Get
                Return CStr(Item("sproj_SecurityKey"))
            End Get
            Set(ByVal value As String)
                Item("sproj_SecurityKey") = value
            End Set
        End Property

        Public Property sproj_Version() As Integer
            Get
                ' Version counter of the project row; this class never changes it.
                Return CInt(Item("sproj_Version"))
            End Get
            Set(ByVal value As Integer)
                Item("sproj_Version") = value
            End Set
        End Property

#End Region

#Region " Fill Methods "

        ''' <summary>
        ''' Loads every project with all its columns. There is no ORDER BY, so row order is whatever
        ''' the database returns.
        ''' </summary>
        Public Sub FillAll()
            Me.FillDataTable(New SqlCommand("SELECT * FROM SFSProjects"))
        End Sub

#End Region

    End Class

End Namespace
