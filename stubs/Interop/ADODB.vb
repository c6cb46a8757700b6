' Stand-in for Microsoft's ADO library (ADODB), which is Windows-only: a Recordset held in a
' System.Data.DataTable, with only the members that the program calls. Save writes the columns and
' rows as XML (the DataTable's own format, with its schema); Open with a file name reads them back.
Namespace ADODB
    Public Enum CursorLocationEnum
        adUseClientBatch = 3
    End Enum

    Public Enum LockTypeEnum
        adLockPessimistic = 2
        adLockBatchOptimistic = 4
    End Enum

    Public Enum CursorTypeEnum
        adOpenForwardOnly = 0
    End Enum

    Public Enum DataTypeEnum
        adVarChar = 200
    End Enum

    Public Enum PersistFormatEnum
        adPersistXML = 1
    End Enum

    Public Enum CommandTypeEnum
        adCmdFile = 256
    End Enum

    Public Class Recordset
        Private table As New Data.DataTable("row")
        Private current As Integer
        Public Property ActiveConnection As Object
        Public Property CursorLocation As CursorLocationEnum
        Public Property LockType As LockTypeEnum

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return current >= table.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Unlike ADO's Open, this ignores ActiveConnection, CursorType, LockType and Options. When
        ''' Source is Nothing, the current table and its columns are kept.
        ''' </summary>
        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional LockType As LockTypeEnum = LockTypeEnum.adLockPessimistic, Optional Options As Integer = -1)
            If Source IsNot Nothing Then
                table = New Data.DataTable()
                table.ReadXml(CStr(Source))
            End If
            current = 0
        End Sub

        Public Sub AddNew()
            table.Rows.Add(table.NewRow())
            current = table.Rows.Count - 1
        End Sub

        Public Sub Save(Destination As String, PersistFormat As PersistFormatEnum)
            table.WriteXml(Destination, Data.XmlWriteMode.WriteSchema)
        End Sub

        Public Sub Close()
            table = New Data.DataTable("row")
            current = 0
        End Sub

        Friend Function Row() As Data.DataRow
            Return table.Rows(current)
        End Function

        Friend Sub Append(name As String, size As Integer)
            table.Columns.Add(name, GetType(String)).MaxLength = size
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly rs As Recordset

        Friend Sub New(owner As Recordset)
            rs = owner
        End Sub

        Default Public ReadOnly Property Item(Index As String) As Field
            Get
                Return New Field(rs, Index)
            End Get
        End Property

        ''' <summary>
        ''' Type is ignored, so every column is a string column, whereas ADO keeps the declared data
        ''' type.
        ''' </summary>
        Public Sub Append(Name As String, Type As DataTypeEnum, Optional DefinedSize As Integer = 0)
            rs.Append(Name, DefinedSize)
        End Sub
    End Class

    Public Class Field
        Private ReadOnly rs As Recordset
        Private ReadOnly name As String

        Friend Sub New(owner As Recordset, fieldName As String)
            rs = owner
            name = fieldName
        End Sub

        Public Property Value As Object
            Get
                Return rs.Row()(name)
            End Get
            Set(value As Object)
                rs.Row()(name) = value
            End Set
        End Property
    End Class
End Namespace
