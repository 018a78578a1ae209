Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Namespace GarviLin.Machine
    ''' <summary>
    ''' The one way every BLL class reaches the database. DBType 0 opens SQL Server with SqlClient
    ''' and the connection string that Connect_data_BLL sets. Any other DBType takes ServerName,
    ''' an http:// address, as the data API server: each call is posted there as XML and the
    ''' server answers with the DataTable (schema included), the count, or the error text.
    ''' </summary>
    Public Class UDB
        ''' <summary>
        ''' Both settings are shared by every call, so changing one through SetDBType or
        ''' SetConnectionString switches all later calls at once.
        ''' </summary>
        Private Shared mDBType As Integer
        Private Shared mConnectionString As String = ""

        Public Shared Sub SetDBType(ByVal DBType As Integer)
            mDBType = DBType
        End Sub

        ''' <summary>
        ''' Holds either the SqlClient connection string or, in the HTTP mode, the server's base
        ''' address; IsHttp tells them apart by the prefix.
        ''' </summary>
        Public Shared Sub SetConnectionString(ByVal ConnectionString As String)
            mConnectionString = ConnectionString
        End Sub

        Private Shared ReadOnly Property IsHttp() As Boolean
            Get
                Return mDBType <> 0 AndAlso mConnectionString.StartsWith("http://", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ''' <summary>
        ''' Every exception is caught and read as not reachable. Over HTTP a ping post must answer
        ''' without an error; over SQL Server a connection must open.
        ''' </summary>
        Public Shared Function Connected() As Boolean
            Try
                If IsHttp Then
                    Post("ping", "", Nothing)
                    Return True
                End If
                If mDBType <> 0 Then Return False
                Using cn As New SqlConnection(mConnectionString)
                    cn.Open()
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Shared Function SelectTable(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As DataTable
            If IsHttp Then Return ReadTable(Post("select", SQL, Params))
            Return SqlFill(SQL, CommandType.Text, Params)
        End Function

        Public Shared Function SelectTableSP(ByVal SPName As String, ByVal ParamArray Params() As SqlParameter) As DataTable
            If IsHttp Then Return ReadTable(Post("selectsp", SPName, Params))
            Return SqlFill(SPName, CommandType.StoredProcedure, Params)
        End Function

        Public Shared Function ExecuteSP(ByVal SPName As String, ByVal ParamArray Params() As SqlParameter) As Integer
            ' The server's answer text is the affected-row count. CInt parses it with the current
            ' culture and throws on any other text.
            If IsHttp Then Return CInt(Post("execsp", SPName, Params))
            Return SqlExecute(SPName, CommandType.StoredProcedure, Params)
        End Function

        Public Shared Function Execute(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Integer
            If IsHttp Then Return CInt(Post("exec", SQL, Params))
            Return SqlExecute(SQL, CommandType.Text, Params)
        End Function

        ''' <summary>
        ''' Goes through SelectTable, so it works in both modes; SELECT COUNT(*), for example, gives
        ''' a one-cell table and returns that cell. When no row or column comes back it returns
        ''' Nothing, which CInt turns into 0.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal SQL As String, ByVal ParamArray Params() As SqlParameter) As Object
            Dim dt As DataTable = SelectTable(SQL, Params)
            If dt.Rows.Count = 0 OrElse dt.Columns.Count = 0 Then Return Nothing
            Return dt.Rows(0)(0)
        End Function

        Private Shared Function SqlFill(ByVal Text As String, ByVal Type As CommandType, ByVal Params() As SqlParameter) As DataTable
            ' The adapter opens and closes the connection itself, so this method needs no Open
            ' call, unlike SqlExecute.
            Using cn As New SqlConnection(mConnectionString)
                Using cmd As New SqlCommand(Text, cn)
                    cmd.CommandType = Type
                    If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
                    Dim dt As New DataTable
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                    ' A SqlParameter belongs to one command's collection at a time. Clearing
                    ' detaches the caller's parameter objects so that the same objects can be
                    ' passed to a later call.
                    cmd.Parameters.Clear()
                    Return dt
                End Using
            End Using
        End Function

        Private Shared Function SqlExecute(ByVal Text As String, ByVal Type As CommandType, ByVal Params() As SqlParameter) As Integer
            Using cn As New SqlConnection(mConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(Text, cn)
                    cmd.CommandType = Type
                    If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
                    ' Returns the number of rows affected; a stored procedure that sets NOCOUNT ON
                    ' gives -1.
                    Dim n As Integer = cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    Return n
                End Using
            End Using
        End Function

        ''' <summary>Posts one call; returns the answer's text, or throws with the server's error.</summary>
        Private Shared Function Post(ByVal Op As String, ByVal Text As String, ByVal Params() As SqlParameter) As String
            ' Builds a call element holding an op attribute, a text element and one param element
            ' for each parameter that is not Nothing, named by its ParameterName.
            Dim sb As New StringBuilder
            Using w As XmlWriter = XmlWriter.Create(sb)
                w.WriteStartElement("call")
                w.WriteAttributeString("op", Op)
                w.WriteElementString("text", Text)
                If Params IsNot Nothing Then
                    For Each p As SqlParameter In Params
                        If p Is Nothing Then Continue For
                        w.WriteStartElement("param")
                        w.WriteAttributeString("name", p.ParameterName)
                        Dim v As Object = p.Value
                        ' Every value travels as text. Null or DBNull becomes a null attribute,
                        ' byte arrays become Base64 with type bytes, dates use the invariant
                        ' yyyy-MM-dd HH:mm:ss.fff form, booleans become 1 or 0, and everything
                        ' else is written invariant, so 7.5 is sent as 7.5 whatever the local
                        ' culture.
                        If v Is Nothing OrElse IsDBNull(v) Then
                            w.WriteAttributeString("null", "1")
                        ElseIf TypeOf v Is Byte() Then
                            w.WriteAttributeString("type", "bytes")
                            w.WriteString(Convert.ToBase64String(CType(v, Byte())))
                        ElseIf TypeOf v Is Date Then
                            w.WriteString(CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture))
                        ElseIf TypeOf v Is Boolean Then
                            w.WriteString(If(CBool(v), "1", "0"))
                        Else
                            w.WriteString(Convert.ToString(v, CultureInfo.InvariantCulture))
                        End If
                        w.WriteEndElement()
                    Next
                End If
                w.WriteEndElement()
            End Using
            ' A trailing slash on the base address is trimmed, so the post reaches the same path
            ' ending in /udb with or without it.
            Dim req As HttpWebRequest = CType(WebRequest.Create(mConnectionString.TrimEnd("/"c) & "/udb"), HttpWebRequest)
            req.Method = "POST"
            req.ContentType = "application/xml; charset=utf-8"
            ' No proxy is used, so the request goes straight to the server.
            req.Proxy = Nothing
            Dim body() As Byte = Encoding.UTF8.GetBytes(sb.ToString())
            req.ContentLength = body.Length
            Using s As Stream = req.GetRequestStream()
                s.Write(body, 0, body.Length)
            End Using
            Try
                Using resp As WebResponse = req.GetResponse()
                    Using r As New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
                        Return r.ReadToEnd()
                    End Using
                End Using
            Catch ex As WebException When ex.Response IsNot Nothing
                ' An HTTP error status that carries a response body becomes an Exception whose
                ' message is that body. A WebException without a response, such as a failed
                ' connection, reaches the caller unchanged.
                Using r As New StreamReader(ex.Response.GetResponseStream(), Encoding.UTF8)
                    Throw New Exception(r.ReadToEnd())
                End Using
            End Try
        End Function

        Private Shared Function ReadTable(ByVal Xml As String) As DataTable
            Dim ds As New DataSet
            ' The answer must carry its own schema, so the columns come back with the types the
            ' server gave them. Tables(0) throws when the answer holds no table.
            ds.ReadXml(New StringReader(Xml), XmlReadMode.ReadSchema)
            Dim dt As DataTable = ds.Tables(0)
            ' A DataSet refuses a table that another DataSet still owns, so the table is taken out
            ' of its own DataSet here and callers can add it to another one.
            ds.Tables.Remove(dt)
            ' Rows read are unchanged rows, as a data adapter fills them.
            dt.AcceptChanges()
            Return dt
        End Function
    End Class
End Namespace
