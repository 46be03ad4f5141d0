Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MicroFour.StrataFrame.Business

Namespace BusinessObjects

    ''' <summary>
    ''' The permissions of the security projects.
    ''' </summary>
    Public Class SFSPermissionsBO
        Inherits BusinessLayer

#Region " Constructors "

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

#End Region

#Region " Table "

        ''' <summary>
        ''' Must match the literal table name in the two fill queries below, so renaming the table
        ''' means changing all three.
        ''' </summary>
        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "SFSPermissions"
            End Get
        End Property

        Protected Overrides ReadOnly Property PrimaryKeyField() As String
            Get
                ' SecurityDialog compares each list item's Tag with pm_pk to reselect a saved
                ' permission, so the key has to stay an Integer.
                Return "pm_pk"
            End Get
        End Property

        Protected Overrides ReadOnly Property RequiredFields() As String()
            Get
                ' Only pm_Key is required. pm_Category may be empty, and FillDistinctCategories
                ' leaves such rows out.
                Return New String() {"pm_Key"}
            End Get
        End Property

#End Region

#Region " Fields "

        Public Property pm_pk() As Integer
            Get
                ' CInt throws InvalidCastException on a DBNull column value, and so do the CStr
                ' and CBool getters below, so these properties expect non-null columns.
                Return CInt(Item("pm_pk"))
            End Get
            Set(ByVal value As Integer)
                Item("pm_pk") = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the sproj_pk of the owning project. FillByProject and FillDistinctCategories both
        ''' filter on it.
        ''' </summary>
        Public Property pm_sproj_pk() As Integer
            Get
                Return CInt(Item("pm_sproj_pk"))
            End Get
            Set(ByVal value As Integer)
                Item("pm_sproj_pk") = value
            End Set
        End Property

        ''' <summary>
        ''' Grouping text. Rows sort by it first and then by pm_Key, and the empty string means no
        ''' category.
        ''' </summary>
        Public Property pm_Category() As String
            Get
                Return CStr(Item("pm_Category"))
            End Get
            Set(ByVal value As String)
                Item("pm_Category") = value
            End Set
        End Property

        Public Property pm_Key() As String
            Get
                Return CStr(Item("pm_Key"))
            End Get
            Set(ByVal value As String)
                Item("pm_Key") = value
            End Set
        End Property

        Public Property pm_Description() As String
            Get
                Return CStr(Item("pm_Description"))
            End Get
            Set(ByVal value As String)
                Item("pm_Description") = value
            End Set
        End Property

        Public Property pm_BlockedAction() As DeniedActions
            Get
                ' The column holds the enum's number, from 0 for DisplayMessageBox up to 3 for
                ' DoNothing. CType does no range check, so any other number gives an unnamed
                ' DeniedActions value.
                Return CType(Item("pm_BlockedAction"), DeniedActions)
            End Get
            Set(ByVal value As DeniedActions)
                Item("pm_BlockedAction") = value
            End Set
        End Property

        Public Property pm_BlockedMsgOrKey() As String
            Get
                ' No format is checked here; any string, including an empty one, is stored as
                ' given.
                Return CStr(Item("pm_BlockedMsgOrKey"))
            End Get
            Set(ByVal value As String)
                Item("pm_BlockedMsgOrKey") = value
            End Set
        End Property

        Public Property pm_AlwaysAuditApp() As Boolean
            Get
                Return CBool(Item("pm_AlwaysAuditApp"))
            End Get
            Set(ByVal value As Boolean)
                Item("pm_AlwaysAuditApp") = value
            End Set
        End Property

        Public Property pm_AlwaysAuditData() As Boolean
            Get
                Return CBool(Item("pm_AlwaysAuditData"))
            End Get
            Set(ByVal value As Boolean)
                Item("pm_AlwaysAuditData") = value
            End Set
        End Property

        Public Property pm_DontAllowReadOnly() As Boolean
            Get
                Return CBool(Item("pm_DontAllowReadOnly"))
            End Get
            Set(ByVal value As Boolean)
                Item("pm_DontAllowReadOnly") = value
            End Set
        End Property

        Public Property pm_version() As Integer
            Get
                ' Row version counter; nothing in this class sets or increments it.
                Return CInt(Item("pm_version"))
            End Get
            Set(ByVal value As Integer)
                Item("pm_version") = value
            End Set
        End Property

#End Region

#Region " Fill Methods "

        ''' <summary>
        ''' Fills the permissions of one project.
        ''' </summary>
        Public Sub FillByProject(ByVal ProjectPK As Int32)
            ' Selects every column so all the typed properties can be read from the result.
            ' Ordering by category and then by key keeps each category's permissions together:
            ' rows (B,x), (A,z), (A,y) come back as (A,y), (A,z), (B,x).
            Dim cmd As New SqlCommand("SELECT * FROM SFSPermissions WHERE pm_sproj_pk = @ProjectPK ORDER BY pm_Category, pm_Key")
            ' The project key goes in as a parameter and is never spliced into the SQL text.
            ' AddWithValue infers an integer type from the Int32 argument.
            cmd.Parameters.AddWithValue("@ProjectPK", ProjectPK)
            Me.FillDataTable(cmd)
        End Sub

        ''' <summary>
        ''' Fills the distinct categories already used in one project.
        ''' </summary>
        Public Sub FillDistinctCategories(ByVal ProjectPK As Int32)
            ' Only pm_Category is selected, so the rows filled here lack the columns of the other
            ' properties. The <> '' test drops empty categories and, under SQL's null rules, NULL
            ' ones too: categories Admin, '', Admin, Reports give Admin, Reports.
            Dim cmd As New SqlCommand("SELECT DISTINCT pm_Category FROM SFSPermissions WHERE pm_sproj_pk = @ProjectPK AND pm_Category <> '' ORDER BY pm_Category")
            cmd.Parameters.AddWithValue("@ProjectPK", ProjectPK)
            Me.FillDataTable(cmd)
        End Sub

#End Region

    End Class

End Namespace
