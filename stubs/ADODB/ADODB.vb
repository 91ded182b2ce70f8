' Stand-in for the ADODB COM library, which can't be had here: only the members the program
' calls. Its provider SQLOLEDB.1 hands the work on to PostgreSQL through Npgsql, translating the
' T-SQL forms the program sends that PostgreSQL lacks (? placeholders, TOP 100 PERCENT,
' [bracketed] names, stored-procedure calls).
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace ADODB

    Public Enum CommandTypeEnum
        adCmdText = 1
        adCmdTable = 2
        adCmdStoredProc = 4
    End Enum

    Public Enum DataTypeEnum
        adInteger = 3
        adVarChar = 200
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Class [Property]
        Public Property Value As Object
    End Class

    Public Class Properties
        Private ReadOnly _items As New Dictionary(Of String, [Property])(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As [Property]
            Get
                If Not _items.ContainsKey(name) Then _items(name) = New [Property]()
                Return _items(name)
            End Get
        End Property

        Friend Function Text(ByVal name As String) As String
            If Not _items.ContainsKey(name) OrElse _items(name).Value Is Nothing Then Return ""
            Return CStr(_items(name).Value)
        End Function
    End Class

    Public Class Connection
        Public Property Provider As String
        Public ReadOnly Property Properties As New Properties()
        Friend Db As NpgsqlConnection

        ''' <summary>Integrated Security=SSPI is the operating-system user over the local socket;
        ''' otherwise the SQL login in User ID/Password. Data Source is the server's host name.</summary>
        Public Sub Open()
            Dim b As New NpgsqlConnectionStringBuilder()
            Dim server = Properties.Text("Data Source")
            If Properties.Text("Integrated Security") = "SSPI" Then
                If server.ToLowerInvariant() <> "localhost" Then b.Host = server Else b.Host = If(Environment.GetEnvironmentVariable("PGHOST"), "/var/run/postgresql")
                b.Username = Environment.UserName
            Else
                b.Host = server
                b.Username = Properties.Text("User ID")
                b.Password = Properties.Text("Password")
            End If
            b.Database = Properties.Text("Initial Catalog")
            b.Pooling = False
            Db = New NpgsqlConnection(b.ConnectionString)
            Try
                Db.Open()
            Catch ex As Exception
                Throw ProviderError(ex)
            End Try
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
        End Sub

        ''' <summary>ADO reports provider failures as E_FAIL (-2147467259), which the program checks.</summary>
        Friend Shared Function ProviderError(ByVal ex As Exception) As COMException
            Return New COMException(ex.Message, -2147467259)
        End Function
    End Class

    Public Class ConnectionClass
        Inherits Connection
    End Class

    Public Class Parameter
        Public Property Name As String
        Public Property Type As DataTypeEnum
        Public Property Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly Items As New List(Of Parameter)

        Public Sub Append(ByVal p As Parameter)
            Items.Add(p)
        End Sub
    End Class

    Public Class Command
        Public Property ActiveConnection As Connection
        Public Property CommandText As String
        Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
        Public ReadOnly Property Parameters As New Parameters()

        Public Function CreateParameter(ByVal name As String, ByVal type As DataTypeEnum, ByVal direction As ParameterDirectionEnum, ByVal size As Integer, ByVal value As Object) As Parameter
            Return New Parameter With {.Name = name, .Type = type, .Value = value}
        End Function

        Public Function Execute() As Recordset
            Dim sql As String
            If CommandType = CommandTypeEnum.adCmdStoredProc Then
                Dim args As New List(Of String)
                For i = 0 To Parameters.Items.Count - 1
                    args.Add("@p" & i)
                Next
                sql = "SELECT * FROM " & Translate(CommandText) & "(" & String.Join(", ", args) & ")"
            Else
                sql = Translate(CommandText)
            End If
            Using cmd As New NpgsqlCommand(sql, ActiveConnection.Db)
                For i = 0 To Parameters.Items.Count - 1
                    Dim v = Parameters.Items(i).Value
                    Dim p = cmd.Parameters.AddWithValue("p" & i, If(v Is Nothing, CObj(DBNull.Value), v))
                    ' Text takes the column's type, as SQL Server converts it implicitly.
                    If TypeOf v Is String Then p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Unknown
                Next
                Try
                    Using reader = cmd.ExecuteReader()
                        Return New Recordset(reader)
                    End Using
                Catch ex As Exception
                    Throw Connection.ProviderError(ex)
                End Try
            End Using
        End Function

        ''' <summary>Rewrites, outside string literals, ? as @p0, @p1, …, [name] as "name", and drops
        ''' TOP 100 PERCENT, which PostgreSQL lacks (it means every row).</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim out As New StringBuilder()
            Dim n = 0
            Dim inQuote = False
            For Each c In sql
                If c = "'"c Then inQuote = Not inQuote
                If inQuote Then
                    out.Append(c)
                ElseIf c = "?"c Then
                    out.Append("@p" & n)
                    n += 1
                ElseIf c = "["c Or c = "]"c Then
                    out.Append(""""c)
                Else
                    out.Append(c)
                End If
            Next
            Return Regex.Replace(out.ToString(), "\bTOP\s+100\s+PERCENT\b", "", RegexOptions.IgnoreCase)
        End Function
    End Class

    Public Class CommandClass
        Inherits Command
    End Class

    Public Class Field
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class Fields
        Private ReadOnly _rs As Recordset

        Friend Sub New(ByVal rs As Recordset)
            _rs = rs
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim i = _rs.Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New COMException("Item cannot be found in the collection: " & name, -2146825023)
                Return New Field With {.Name = _rs.Names(i), .Value = _rs.Current(i)}
            End Get
        End Property
    End Class

    ''' <summary>A static, forward-and-rewind cursor over the rows read at Execute.</summary>
    Public Class Recordset
        Friend ReadOnly Names As New List(Of String)
        Private ReadOnly _rows As New List(Of Object())
        Private _pos As Integer
        Private ReadOnly _open As Boolean

        Public Sub New()
        End Sub

        Friend Sub New(ByVal reader As NpgsqlDataReader)
            _open = True
            For i = 0 To reader.FieldCount - 1
                Names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                _rows.Add(row)
            End While
        End Sub

        Friend ReadOnly Property Current As Object()
            Get
                If EOF Then Throw New COMException("Either BOF or EOF is True, or the current record has been deleted.", -2146825267)
                Return _rows(_pos)
            End Get
        End Property

        ''' <summary>As in ADO, a recordset that no command opened can't be read.</summary>
        Public ReadOnly Property EOF As Boolean
            Get
                If Not _open Then Throw New COMException("Operation is not allowed when the object is closed.", -2146824584)
                Return _pos >= _rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        Public Sub MoveNext()
            _pos += 1
        End Sub

        Public Sub MoveFirst()
            _pos = 0
        End Sub

        ''' <summary>Returns up to count rows from the current one as an array (field, row), and moves past them.</summary>
        Public Function GetRows(ByVal count As Integer) As Object(,)
            Dim n = Math.Min(count, _rows.Count - _pos)
            Dim result(Names.Count - 1, n - 1) As Object
            For r = 0 To n - 1
                For f = 0 To Names.Count - 1
                    result(f, r) = _rows(_pos + r)(f)
                Next
            Next
            _pos += n
            Return result
        End Function

        Public Sub Close()
        End Sub
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

End Namespace
