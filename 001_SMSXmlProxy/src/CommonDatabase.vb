Imports System.Data.SqlClient
Imports System.Drawing.Design
Imports System.Security.Cryptography

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Connection string builders, schema readers and null-tolerant conversions shared across the tool.
''' </summary>
Module CommonDatabase

#Region "WIN32 APIs"

    Private Declare Function SQLAllocConnect Lib "odbc32.dll" (ByVal henv As IntPtr, ByRef phdbc As IntPtr) As Integer
    Private Declare Function SQLAllocEnv Lib "odbc32.dll" (ByRef phenv As IntPtr) As Integer
    Private Declare Function SQLBrowseConnect Lib "odbc32.dll" (ByVal hdbc As IntPtr, ByVal szConnStrIn As String, ByVal cbConnStrIn As Integer, ByVal szConnStrOut As String, ByVal cbConnStrOutMax As Integer, ByRef pcbconnstrout As Integer) As Integer
    Private Declare Function SQLDisconnect Lib "odbc32.dll" (ByVal hdbc As IntPtr) As Integer
    Private Declare Function SQLError Lib "odbc32.dll" (ByVal henv As IntPtr, ByVal hdbc As IntPtr, ByVal hstmt As IntPtr, ByVal szSqlState As String, ByRef pfNativeError As Integer, ByVal szErrorMsg As String, ByVal cbErrorMsgMax As Integer, ByRef pcbErrorMsg As Integer) As Integer
    Private Declare Function SQLFreeConnect Lib "odbc32.dll" (ByVal hdbc As IntPtr) As Integer
    Private Declare Function SQLFreeEnv Lib "odbc32.dll" (ByVal henv As IntPtr) As Integer

    ''' <summary>
    ''' Filled only by LoadDbTypeMap, so it is empty until that runs. Reading an unmapped type
    ''' through the indexer throws KeyNotFoundException.
    ''' </summary>
    Public DbTypeMap As New System.Collections.Generic.Dictionary(Of Type, DbType)

    ''' <summary>
    ''' Assigns through the indexer, so calling this more than once overwrites entries instead of
    ''' failing on duplicates.
    ''' </summary>
    Public Sub LoadDbTypeMap()
        DbTypeMap(GetType(Byte)) = DbType.Byte
        DbTypeMap(GetType(SByte)) = DbType.SByte
        DbTypeMap(GetType(Int16)) = DbType.Int16
        DbTypeMap(GetType(UInt16)) = DbType.UInt16
        DbTypeMap(GetType(Int32)) = DbType.Int32
        DbTypeMap(GetType(UInt32)) = DbType.UInt32
        DbTypeMap(GetType(Int64)) = DbType.Int64
        DbTypeMap(GetType(UInt64)) = DbType.UInt64
        DbTypeMap(GetType(Single)) = DbType.Single
        DbTypeMap(GetType(Double)) = DbType.Double
        DbTypeMap(GetType(Decimal)) = DbType.Decimal
        DbTypeMap(GetType(Boolean)) = DbType.Boolean
        DbTypeMap(GetType(String)) = DbType.String
        DbTypeMap(GetType(Char)) = DbType.StringFixedLength
        DbTypeMap(GetType(Guid)) = DbType.Guid
        DbTypeMap(GetType(DateTime)) = DbType.DateTime
        DbTypeMap(GetType(DateTimeOffset)) = DbType.DateTimeOffset
        DbTypeMap(GetType(Byte())) = DbType.Binary
        ' Nullable forms map to the same DbType as their underlying types.
        DbTypeMap(GetType(Byte?)) = DbType.Byte
        DbTypeMap(GetType(SByte?)) = DbType.SByte
        DbTypeMap(GetType(Int16?)) = DbType.Int16
        DbTypeMap(GetType(UInt16?)) = DbType.UInt16
        DbTypeMap(GetType(Int32?)) = DbType.Int32
        DbTypeMap(GetType(UInt32?)) = DbType.UInt32
        DbTypeMap(GetType(Int64?)) = DbType.Int64
        DbTypeMap(GetType(UInt64?)) = DbType.UInt64
        DbTypeMap(GetType(Single?)) = DbType.Single
        DbTypeMap(GetType(Double?)) = DbType.Double
        DbTypeMap(GetType(Decimal?)) = DbType.Decimal
        DbTypeMap(GetType(Boolean?)) = DbType.Boolean
        DbTypeMap(GetType(Char?)) = DbType.StringFixedLength
        DbTypeMap(GetType(Guid?)) = DbType.Guid
        DbTypeMap(GetType(DateTime?)) = DbType.DateTime
        DbTypeMap(GetType(DateTimeOffset?)) = DbType.DateTimeOffset
    End Sub

    Public Function GetSqlDataReaderColumns(ByVal rdr As SqlDataReader) As List(Of String)
        Dim s As New List(Of String)

        ' Names come back in ordinal order with duplicates included, so list index j matches
        ' reader column j.
        For j As Integer = 0 To rdr.FieldCount - 1

            s.Add(rdr.GetName(j))

        Next
        Return s

    End Function

    ''' <summary>
    ''' Hashes every non-null value of every row as one text line each, so the result depends on row
    ''' order. Give the query an ORDER BY for a stable checksum. Any failure, including a connection
    ''' error, returns an empty string.
    ''' </summary>
    Public Function GetTableChecksum(ByVal server As String, ByVal database As String, ByVal sql As String) As String
        Dim cn As New SqlConnection(GetCnString(server, database))
        Dim cmd As New SqlCommand("", cn)
        Dim rdr As SqlDataReader
        Dim SHA1Hasher As SHA1CryptoServiceProvider = New SHA1CryptoServiceProvider
        Dim data As New StringBuilder

        Try
            cn.Open()
            cmd.CommandText = sql


            rdr = cmd.ExecuteReader()

            ' Sized once from FieldCount and refilled by GetValues on each row.
            Dim rowVals(rdr.FieldCount - 1) As Object

            Do While rdr.Read()

                rdr.GetValues(rowVals)

                For i As Integer = 0 To rowVals.Length - 1

                    ' Null values add nothing to the hashed text.
                    If rowVals(i) Is DBNull.Value = False Then data.AppendLine(rowVals(i))

                Next

            Loop

            rdr.Close()
            cn.Close()

            ' ASCII encoding turns any non-ASCII character into '?' before hashing.
            Return Common.GetHexString(SHA1Hasher.ComputeHash(System.Text.Encoding.ASCII.GetBytes(data.ToString)), -1, False)

        Catch ex As Exception
            Return ""
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Makes a sql connection string
    ''' </summary>
    ''' <param name="server">DB server</param>
    ''' <param name="userName">login name - blank for trusted</param>
    ''' <param name="passWord">password - optional</param>
    ''' <param name="trustedConnection">integrated security</param>
    ''' <param name="dataBase">intital catalog</param>
    ''' <returns>connection string</returns>
    Public Function GetSQLConnectionString(ByVal server As String, ByVal userName As String, ByVal passWord As String, ByVal trustedConnection As Boolean, ByVal dataBase As String) As String
        ' A blank user name forces integrated security even when trustedConnection is False. The
        ' two branches also set different network libraries.
        If userName = "" Or trustedConnection Then
            Return "Provider=SQLOLEDB;Integrated Security=SSPI;Initial Catalog=" & dataBase & ";Data Source=" & server & ";Network Library=dbnmpntw"
        Else
            Return "Provider=SQLOLEDB;UID=" & userName & ";PWD=" & passWord & ";Initial Catalog=" & dataBase & ";Data Source=" & server & ";Network Library=dbmssocn"
        End If
    End Function

    ''' <summary>
    ''' Builds a SqlClient connection string. ConnectionTimeout is in seconds.
    ''' </summary>
    Public Function GetCnString(server As String, database As String, Optional async As Boolean = False, Optional SQLAuth As Boolean = False, Optional SQLUsername As String = "", Optional SQLPassword As String = "", Optional ConnectionTimeout As Integer = 15, Optional SMSLogin As Boolean = False) As String
        Dim bldr As New SqlConnectionStringBuilder

        ' An empty server name falls back to the local default instance.
        If server = "" Then server = "(local)"
        bldr.DataSource = server
        bldr.InitialCatalog = database

        ' SMSLogin replaces whatever SQLAuth, user name and password the caller passed with the
        ' application's fixed SQL login.
        If SMSLogin Then
            SQLAuth = True
            SQLUsername = "AppDbLogin"
            SQLPassword = "<password>"
        End If

        'SQL auth
        If SQLAuth Then
            bldr.IntegratedSecurity = False
            bldr.UserID = SQLUsername
            bldr.Password = SQLPassword
        Else
            'integrated security
            bldr.IntegratedSecurity = True
        End If

        'asycn mode used for RaiseEvent from datareader
        bldr.AsynchronousProcessing = async

        'set timeout
        bldr.ConnectTimeout = ConnectionTimeout

        Return bldr.ConnectionString

    End Function

    ''' <summary>
    ''' Builds a CREATE TABLE script from the table's column schema. SchemaOnly reads column
    ''' metadata without fetching rows. Only nvarchar and varchar get a length, and all other types
    ''' are written without size or precision.
    ''' </summary>
    Public Function GetCreateTableSQL(server As String, database As String, table As String) As String

        Dim cn As New SqlConnection(GetCnString(server, database))
        Dim schema As DataTable
        Try
            cn.Open()
            Dim cmd As New SqlCommand("Select * From " & table, cn)
            Dim rdr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
            schema = rdr.GetSchemaTable()
            rdr.Close()
        Finally
            cn.Close()
        End Try

        Dim r As DataRow
        Dim s As String = "CREATE TABLE " & table & " (" & vbCrLf

        Dim dataType As String
        Dim cName As String

        For Each r In schema.Rows

            dataType = r("DataTypeName")

            If dataType = "nvarchar" OrElse dataType = "varchar" Then
                dataType += "(" & r("ColumnSize") & ")"
            End If

            Dim nullable As Boolean = r("AllowDBNull")

            cName = r("ColumnName")

            ' A column named Encryption is written in double quotes. Every other name is written
            ' as it is.
            If cName = "Encryption" Then
                cName = """Encryption"""
            End If

            s &= vbTab & cName & " " & dataType & "," & vbCrLf

        Next

        ' Drops the final comma and line break, 3 characters, after the last column. The guard
        ' keeps an empty schema from removing at a negative index.
        If schema.Rows.Count <> 0 Then
            s = s.Remove(s.Length - Len("," & vbCrLf), Len("," & vbCrLf))
        End If

        Return s & vbCrLf & ")"

    End Function

#End Region

#Region "JetTools"

    ''' <summary>
    ''' Makes a connection string
    ''' </summary>
    ''' <param name="dataBase">path of jet DB</param>
    ''' <param name="systemDataBase">path of jet DB</param>
    ''' <param name="userName">login name - blank for trusted</param>
    ''' <param name="passWord">password - optional</param>
    ''' <returns>connection string</returns>
    Public Function GetJetConnectionString(ByVal dataBase As String, ByVal systemDataBase As String, ByVal userName As String, ByVal passWord As String) As String
        ' Share Deny None lets other processes open the same file. systemDataBase is the workgroup
        ' information file used with User ID and Password.
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Password=" & passWord & ";User ID=" & userName & ";Data Source=" & dataBase & ";Mode=Share Deny None;Jet OLEDB:System database=" & systemDataBase
    End Function

    ''' <summary>
    ''' Opens specified connection
    ''' </summary>
    ''' <param name="cn">connection object</param>
    ''' <param name="tb">optional: also runs a query against the table if a table name is passed</param>
    ''' <returns>either Connection OK! or the fail reason</returns>
    ''' <remarks>use System.Text.RegularExpressions.Regex.Replace(strConn, ";PWD=(.*?);", ";PWD=****;") to hide password</remarks>
    Public Function TestSQLConnection(ByVal cn As OleDb.OleDbConnection, Optional ByVal tb As String = "") As String

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            cn.Open()
            If tb <> "" Then
                Dim cmd As New OleDb.OleDbCommand("Select * From " & tb, cn)
                ' The select runs only to prove the table can be queried. Any error becomes the
                ' failure text.
                Dim i As Integer = cmd.ExecuteNonQuery()
            End If
            Return "Connection OK!"
        Catch ex As Exception
            Return "Connection failed: " & vbCrLf & vbCrLf & ex.Message
        End Try


    End Function

    ''' <summary>
    ''' Returns arraylist of columns for specified table
    ''' </summary>
    ''' <param name="cn">OleDbConnection</param>
    ''' <param name="table">table name</param>
    ''' <returns>arraylist of column names</returns>
    Public Function GetADONetFields(ByVal cn As OleDb.OleDbConnection, ByVal table As String) As ArrayList

        Dim columns As New ArrayList

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim WasOpen As Boolean = cn.State = ConnectionState.Open

        Try
            If Not WasOpen Then cn.Open()

            ' Restrictions are catalog, schema, table and column. Nothing leaves a slot
            ' unfiltered, so only the table name filters.
            Dim tb As DataTable = cn.GetOleDbSchemaTable( _
                    OleDb.OleDbSchemaGuid.Columns, _
                    New Object() {Nothing, Nothing, table, Nothing})

            For Each r As DataRow In tb.Rows
                columns.Add(r("COLUMN_NAME"))
            Next

        Finally
            ' A failure reaches the caller; a connection opened here is closed again.
            If Not WasOpen Then cn.Close()
        End Try

        Return columns

    End Function

#End Region

#Region "Other tools"

    ''' <summary>
    ''' Uses SQLBrowseConnect to get a server list
    ''' </summary>
    ''' <returns>names of SQL servers in an array</returns>
    Public Function GetSQLServerList() As String()

        Dim henv, hdbc As IntPtr
        Dim outLength As Integer
        Dim BrowseReply, BrowseRequest As String

        ' The browse reply is written into this 1024-character buffer, so a longer server list is
        ' cut off.
        BrowseReply = New String(vbNullChar, 1024)
        BrowseRequest = "DRIVER=SQL Server"
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SQLAllocEnv(henv)
        SQLAllocConnect(henv, hdbc)
        ' With only a driver given, SQLBrowseConnect replies with the next attribute to supply,
        ' listing the servers it found as comma-separated names inside braces.
        SQLBrowseConnect(hdbc, BrowseRequest, Len(BrowseRequest), BrowseReply, Len(BrowseReply), outLength)
        SQLDisconnect(hdbc)
        SQLFreeConnect(hdbc)
        SQLFreeEnv(henv)
        System.Windows.Forms.Cursor.Current = Cursors.Arrow

        ' Keeps only the text between the braces.
        BrowseReply = New Regex(".*{(.*)}.*").Match(BrowseReply).Groups(1).Value

        If BrowseReply <> "" Then
            Dim servers() As String = BrowseReply.Split(",")
            ' Only the first entry is checked for "(local)".
            If servers(0) = "(local)" Then
                servers(0) = Common.RegQuickRead(RegistryHive.LocalMachine, "SYSTEM\CurrentControlSet\Control\ComputerName\ActiveComputerName", "ComputerName", "")
            End If
            Return servers
        End If

        Return Array.CreateInstance(GetType(String), 0)

    End Function

    ''' <summary>
    ''' Current time as UTC in the round-trip "o" format, which ends in Z because the value's Kind
    ''' is Utc.
    ''' </summary>
    Function NowIso() As String
        Dim d As Date = Now

        d = d.ToUniversalTime

        Return d.ToString("o")
    End Function

    ''' <summary>
    ''' Returns KeyValuePair structure from string, given a name/value combo e.g. "pref: some pref"
    ''' </summary>
    Public Function GetKeyValueFromString(ByVal Input As String, Optional ByVal Separator As String = ":") As KeyValuePair(Of String, String)
        ' Splits at the first separator and trims both halves, e.g. "pref: some pref" gives
        ' ("pref", "some pref"). The value starts one character past the key. Input without the
        ' separator returns an empty pair with Nothing key and value.
        Dim s As KeyValuePair(Of String, String)
        If Input.IndexOf(Separator) <> -1 Then
            s = New KeyValuePair(Of String, String)(Left(Input, Input.IndexOf(Separator)).Trim, Right(Input, Input.Length - Input.IndexOf(Separator) - 1).Trim)
        End If
        Return s
    End Function

    ''' <summary>
    ''' Safely casts object to a string
    ''' </summary>
    ''' <param name="s">object to convert</param>
    ''' <returns>returns "" if object is dbnull, nothing, or couldn't convert to String</returns>
    Public Function SafeNull(ByVal s As Object) As String
        Try
            If s Is Nothing OrElse s Is DBNull.Value Then
                Return ""
            End If
            ' CStr applies VB conversion rules, so numbers and dates come back formatted for the
            ' current culture.
            Return CStr(s)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Safely casts object to a guid
    ''' </summary>
    ''' <param name="s">object</param>
    ''' <returns>new guid or guid.empty if unsuitable</returns>
    Public Function SafeGuid(ByVal s As Object) As System.Guid
        Try
            If s Is Nothing OrElse s Is DBNull.Value Then
                Return Guid.Empty
            End If
            ' DirectCast only unboxes a Guid. A Guid in string form is not parsed and yields
            ' Guid.Empty.
            Return DirectCast(s, System.Guid)
        Catch ex As Exception
            Return Guid.Empty
        End Try
    End Function


    ''' <summary>
    ''' calls safenullint
    ''' </summary>
    ''' <param name="o">object to convert</param>
    ''' <returns>returns 0 if object is dbnull, nothing, or couldn't convert to Int32</returns>
    Function SafeInt(ByVal o As Object) As Integer
        Return SafeNullInt(o)
    End Function

    ''' <summary>
    ''' Safely casts object to a long
    ''' </summary>
    ''' <param name="o">object</param>
    ''' <returns>returns 0 if object is null, dbnull, or couldn't convert to long</returns>
    Function SafeLong(ByVal o As Object) As Long
        Try
            If o Is Nothing OrElse o Is DBNull.Value Then
                Return 0
            End If
            ' CLng rounds halves to even, e.g. 2.5 gives 2 and 3.5 gives 4. Numeric strings are
            ' parsed too.
            Return CLng(o)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Safely casts object to an Integer
    ''' </summary>
    ''' <param name="o">object</param>
    ''' <returns>returns 0 if object is nothing, dbnull, not made of digits only, or couldn't cast to Integer</returns>
    Function SafeNullInt(ByVal o As Object) As Integer
        Try
            ' Only strings of ASCII digits pass, so "-5", " 5" and "2.5" give 0. "3000000000"
            ' overflows CInt and also gives 0.
            If o Is Nothing OrElse o Is DBNull.Value OrElse Not IsNumericNoEx(CStr(o)) Then
                Return 0
            End If
            Return CInt(o)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Function IsNumericNoEx(ByVal s As String) As Boolean
        ' Accepts only characters 48 to 57, the ASCII digits 0 to 9. An empty string is not
        ' numeric.
        If s = "" Then Return False
        For Each c As Char In s
            If Asc(c) < 48 OrElse Asc(c) > 57 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Safely casts object to a double
    ''' </summary>
    ''' <param name="o">object</param>
    ''' <returns>returns 0 if object is dbnull, nothing, or couldn't cast to Double</returns>
    Function SafeDouble(ByVal o As Object) As Double
        Try
            If o Is Nothing OrElse o Is DBNull.Value Then
                Return 0
            End If
            ' CDbl parses strings with the current culture's number format.
            Return CDbl(o)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' calls safenulldate
    ''' </summary>
    ''' <param name="o">object to convert</param>
    ''' <param name="DefaultDate">date to use if blank or invalid</param>
    Public Function SafeDate(ByVal o As Object, Optional ByVal Format As String = Nothing, Optional ByVal DefaultDate As String = "2035-12-31 23:59:59") As DateTime
        Return SafeNullDate(o, Format, DefaultDate)
    End Function

    ''' <summary>
    ''' Safely casts object to a date
    ''' </summary>
    ''' <param name="o">object</param>
    ''' <param name="DefaultDate">specify the date you want returned if o is dbnull or nothing (default = 31/12/2035)</param>
    ''' <returns>returns default date if object is dbnull, nothing or couldn't cast to Date</returns>
    Public Function SafeNullDate(ByVal o As Object, Optional ByVal Format As String = Nothing, Optional ByVal DefaultDate As String = "2035-12-31 23:59:59") As DateTime

        Try
            If o Is Nothing OrElse o Is DBNull.Value Then
                ' DefaultDate must itself parse, since the CDate in the catch is not guarded.
                Return CDate(DefaultDate)
            End If
            If Not Format Is Nothing Then
                ' With a format given, the text must match it exactly under CultureUS, and any
                ' mismatch returns the default date.
                Return Date.ParseExact(CStr(o), Format, Common.CultureUS)
            Else
                Return CDate(o)
            End If
        Catch ex As Exception
            Return CDate(DefaultDate)
        End Try
    End Function

    ''' <summary>
    ''' Simple function to escape single quotes for SQL inserts and updates
    ''' </summary>
    ''' <param name="s">String to escape single quotes on</param>
    ''' <returns>null if passed null, empty() is passed empty(), escaped string if ' are present</returns>
    ''' <remarks>escape them twice to resolve double hits: e.g. Pat's Corner Cafe'</remarks>
    Public Function EscapeSQL(ByVal s As String) As String
        If s Is Nothing Then
            Return Nothing
        End If

        ' Each quote becomes two, e.g. Pat's becomes Pat''s.
        s = s.Replace("'", "''")

        Return s
    End Function

    ''' <summary>
    ''' Maps the provider type codes listed below to SQL Server type names. Codes 200 and 202 both
    ''' give nvarchar, and any unlisted code gives an empty string.
    ''' </summary>
    Public Function GetSqlDataType(ByVal intProviderType As Integer) As String
        Dim strSqlType As String
        Select Case intProviderType
            Case 128 'SQLBINARY
                strSqlType = "binary" : Exit Select
            Case 11 'SQLBIT
                strSqlType = "bit" : Exit Select
            Case 129 'SQLCHAR
                strSqlType = "char" : Exit Select
            Case 135 'SQLDATETIME
                strSqlType = "datetime" : Exit Select
            Case 131 'SQLNUMERIC
                strSqlType = "decimal" : Exit Select
            Case 5 'SQLFLT8
                strSqlType = "float" : Exit Select
            Case 205 'SQLIMAGE
                strSqlType = "image" : Exit Select
            Case 3 'SQLINT4
                strSqlType = "int" : Exit Select
            Case 6 'SQLMONEY
                strSqlType = "money" : Exit Select
            Case 130 'SQLNCHAR
                strSqlType = "nchar" : Exit Select
            Case 203 'SQLNTEXT
                strSqlType = "ntext" : Exit Select
            Case 200, 202 'SQLVARCHAR, SqlHelper.SQLNVARCHAR
                strSqlType = "nvarchar" : Exit Select
            Case 4 'SQLFLT4
                strSqlType = "real" : Exit Select
            Case 2 'SQLINT2
                strSqlType = "smallint" : Exit Select
            Case 201 'SQLTEXT
                strSqlType = "text" : Exit Select
            Case 17 'SQLTINYINT
                strSqlType = "tinyint" : Exit Select
            Case 72 'SQLUNIQUEID
                strSqlType = "uniqueidentifier" : Exit Select
            Case 204 'SQLVARBINARY
                strSqlType = "varbinary" : Exit Select
            Case Else
                strSqlType = ""
        End Select

        Return strSqlType
    End Function

#End Region

End Module
