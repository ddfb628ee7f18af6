' Shared data-access helpers for SQL Server, OLE DB and ODBC work, plus converters for values read
' from them. BuildConnectionString is the hub: QueryHash and DescribeColumns both build their
' SqlConnection from it with only instance and database, so they get integrated security and a
' 15-second connect timeout. The To* converters and ParseDateSafe turn Nothing, DBNull and failed
' conversions into fixed fallbacks instead of throwing, and ToIntChecked and ToLongSafe first
' screen text through IsNumericText. DbTypeMap is module-wide state that stays empty until
' InitializeDbTypeMap runs. Many literal pieces come from da.LocalizedStrings calls, so the built
' strings depend on what those return.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.Win32

Namespace DataAccess
Friend Module DatabaseHelpers

    'API
    Private Declare Function SQLAllocConnect Lib "odbc32.dll" (ByVal hEnv As IntPtr, ByRef hDbc As IntPtr) As Integer
    ''' <summary>
    ''' GetOdbcDataSources uses these calls in this order: allocate an environment, allocate a
    ''' connection from it, browse, disconnect, free the connection, then free the environment.
    ''' </summary>
    Private Declare Function SQLAllocEnv Lib "odbc32.dll" (ByRef hEnv As IntPtr) As Integer
    Private Declare Function SQLBrowseConnect Lib "odbc32.dll" (ByVal hDbc As IntPtr, ByVal szConnStrIn As String, ByVal cbConnStrIn As Integer, ByVal szConnStrOut As String, ByVal cbConnStrOutMax As Integer, ByRef pcbConnStrOut As Integer) As Integer
    Private Declare Function SQLDisconnect Lib "odbc32.dll" (ByVal hDbc As IntPtr) As Integer
    Private Declare Function SQLError Lib "odbc32.dll" (ByVal hEnv As IntPtr, ByVal hDbc As IntPtr, ByVal hStmt As IntPtr, ByVal szSqlState As String, ByRef pfNativeError As Integer, ByVal szErrorMsg As String, ByVal cbErrorMsgMax As Integer, ByRef pcbErrorMsg As Integer) As Integer
    Private Declare Function SQLFreeConnect Lib "odbc32.dll" (ByVal hDbc As IntPtr) As Integer
    Private Declare Function SQLFreeEnv Lib "odbc32.dll" (ByVal hEnv As IntPtr) As Integer

    'Variables
    Public DbTypeMap As New Dictionary(Of Type, DbType)

    ''' <summary>
    ''' Uses indexer assignment rather than Add, so running it a second time overwrites the same
    ''' keys instead of throwing on duplicates.
    ''' </summary>
    Public Sub InitializeDbTypeMap()

        DbTypeMap(GetType(Byte)) = DbType.Byte
        DbTypeMap(GetType(SByte)) = DbType.SByte
        DbTypeMap(GetType(Short)) = DbType.Int16
        DbTypeMap(GetType(UShort)) = DbType.UInt16
        DbTypeMap(GetType(Integer)) = DbType.Int32
        DbTypeMap(GetType(UInteger)) = DbType.UInt32
        DbTypeMap(GetType(Long)) = DbType.Int64
        DbTypeMap(GetType(ULong)) = DbType.UInt64
        DbTypeMap(GetType(Single)) = DbType.[Single]
        DbTypeMap(GetType(Double)) = DbType.[Double]
        DbTypeMap(GetType(Decimal)) = DbType.Decimal
        DbTypeMap(GetType(Boolean)) = DbType.[Boolean]
        DbTypeMap(GetType([String])) = DbType.[String]
        DbTypeMap(GetType([Char])) = DbType.StringFixedLength
        DbTypeMap(GetType(Guid)) = DbType.Guid
        DbTypeMap(GetType(DateTime)) = DbType.DateTime
        DbTypeMap(GetType(DateTimeOffset)) = DbType.DateTimeOffset
        DbTypeMap(GetType(Byte())) = DbType.Binary


        ' Each nullable form maps to the same DbType as its underlying type. String and Byte()
        ' need no nullable entry because they are reference types.
        DbTypeMap(GetType(Byte?)) = DbType.Byte
        DbTypeMap(GetType(SByte?)) = DbType.SByte
        DbTypeMap(GetType(Short?)) = DbType.Int16
        DbTypeMap(GetType(UShort?)) = DbType.UInt16
        DbTypeMap(GetType(Integer?)) = DbType.Int32
        DbTypeMap(GetType(UInteger?)) = DbType.UInt32
        DbTypeMap(GetType(Long?)) = DbType.Int64
        DbTypeMap(GetType(ULong?)) = DbType.UInt64
        DbTypeMap(GetType(Single?)) = DbType.[Single]
        DbTypeMap(GetType(Double?)) = DbType.[Double]
        DbTypeMap(GetType(Decimal?)) = DbType.Decimal
        DbTypeMap(GetType(Boolean?)) = DbType.[Boolean]
        DbTypeMap(GetType(Char?)) = DbType.StringFixedLength
        DbTypeMap(GetType(Guid?)) = DbType.Guid
        DbTypeMap(GetType(DateTime?)) = DbType.DateTime
        DbTypeMap(GetType(DateTimeOffset?)) = DbType.DateTimeOffset

    End Sub

    ''' <summary>
    ''' Returns the result-set column names in ordinal order. GetName does not move the reader, so
    ''' this works before the first Read.
    ''' </summary>
    Public Function GetReaderColumnNames(sr As SqlDataReader) As List(Of String)
        Dim list = New List(Of String)()
        For i As Integer = 0 To sr.FieldCount - 1 Step 1
            list.Add(sr.GetName(i))
        Next
        Return list
    End Function

    'Db routines
    Public Function QueryHash(sInstance As String, sDatabase As String, sSql As String) As String
        ' Ends up holding either the hex SHA-1 of the query's non-null values or, after any
        ' exception, da.LocalizedStrings.B().
        Dim sCheckSum As String

        Dim con As New SqlConnection(BuildConnectionString(sInstance, sDatabase))
        ' The command text given here is replaced by sSql before the command executes.
        Dim com As New SqlCommand(da.LocalizedStrings.B(), con)
        Dim sr As SqlDataReader = Nothing
        Dim sha1 As New System.Security.Cryptography.SHA1CryptoServiceProvider
        Dim HashedText As New StringBuilder

        Try
            con.Open()
            com.CommandText = sSql
            sr = com.ExecuteReader
            ' One slot per result column, refilled by GetValues for every row.
            Dim RowValues(0 To sr.FieldCount - 1) As Object
            Dim i As Integer
            Dim bytes() As Byte
            Do While sr.Read
                sr.GetValues(RowValues)
                For i = 0 To RowValues.Length - 1 Step 1
                    ' DBNull values are skipped, and each other value is followed by a line break,
                    ' so only the sequence of non-null values is hashed. For example, two-column
                    ' rows (1, NULL),(2, 3) and (1, 2),(3, NULL) both produce the text "1", "2",
                    ' "3" on three lines.
                    If Not TypeOf RowValues(i) Is DBNull Then
                        HashedText.AppendLine(RowValues(i))
                    End If
                Next
            Loop
            sr.Close()
            con.Close()
            ' The text is hashed as ASCII bytes, so each non-ASCII character is hashed as '?'.
            bytes = sha1.ComputeHash(System.Text.Encoding.ASCII.GetBytes(HashedText.ToString))
            sCheckSum = Common.GetHexString(bytes, -1, False)
        Catch ex As Exception
            ' sr is still Nothing if the failure came before ExecuteReader, hence the check before
            ' closing it.
            If sr IsNot Nothing Then sr.Close()
            con.Close()
            sCheckSum = da.LocalizedStrings.B()
        End Try

        Return sCheckSum

    End Function
    Public Function BuildLoginPart(ByVal sHost As String, ByVal sUser As String, ByVal sPass As String, ByVal bIntegrated As Boolean, ByVal sDb As String) As String
        ' Chooses the form without credentials when sUser equals da.LocalizedStrings.B() or
        ' bIntegrated is set. Otherwise sUser and sPass are joined in along with sDb and sHost.
        If sUser = da.LocalizedStrings.B() Or bIntegrated Then
            Return da.LocalizedStrings.aG() & sDb & da.LocalizedStrings.ag() & sHost & da.LocalizedStrings.aH()
        Else
            Return da.LocalizedStrings.ah() & sUser & da.LocalizedStrings.aI() & sPass & da.LocalizedStrings.ai() & sDb & da.LocalizedStrings.ag() & sHost & da.LocalizedStrings.aJ()
        End If
    End Function
    ''' <summary>
    ''' Builds the string through SqlConnectionStringBuilder, which formats each keyword and value.
    ''' iTimeOut is the connect timeout in seconds, and bAsync sets asynchronous processing.
    ''' </summary>
    Public Function BuildConnectionString(ByVal strInstance As String, _
                                ByVal strDatabase As String, _
                                Optional ByVal bAsync As Boolean = False, _
                                Optional ByVal bSqlAuth As Boolean = False, _
                                Optional ByVal strUser As String = "", _
                                Optional ByVal strPwd As String = "", _
                                Optional ByVal iTimeOut As Integer = 15, _
                                Optional ByVal bUseAppLogin As Boolean = False) As String
        Dim sqlCS As SqlConnectionStringBuilder = New SqlConnectionStringBuilder()

        ' An instance equal to da.LocalizedStrings.B() is swapped for da.LocalizedStrings.aj().
        ' GetOdbcDataSources compares its first browse entry against the same aj() value.
        If strInstance = da.LocalizedStrings.B() Then strInstance = da.LocalizedStrings.aj()
        sqlCS.DataSource = strInstance
        sqlCS.InitialCatalog = strDatabase

        ' bUseAppLogin overrides whatever login the caller passed and forces the credential branch
        ' below.
        If bUseAppLogin Then
            bSqlAuth = True
            strUser = da.LocalizedStrings.aK()
            strPwd = da.LocalizedStrings.ak()
        End If

        ' A true bSqlAuth sends user ID and password. A false one uses Windows integrated
        ' security.
        If bSqlAuth = True Then
            sqlCS.IntegratedSecurity = False
            sqlCS.UserID() = strUser
            sqlCS.Password() = strPwd
        Else
            sqlCS.IntegratedSecurity = True
        End If

        sqlCS.AsynchronousProcessing = bAsync
        sqlCS.ConnectTimeout = iTimeOut
        Return sqlCS.ConnectionString

    End Function
    ''' <summary>
    ''' Returns text, not a DataTable: a string built from the table's schema, with one part per
    ''' column in schema order. The connection opens outside the Try, so an open failure propagates
    ''' before anything is built.
    ''' </summary>
    Public Function DescribeColumns(ByVal sHost As String, _
                                 ByVal sDatabase As String, _
                                 ByVal strTableName As String) As String
        Dim conn As New SqlConnection(BuildConnectionString(sHost, sDatabase))
        Dim dt As DataTable
        conn.Open()

        Try
            Dim cmd As New SqlCommand(da.LocalizedStrings.aL() & strTableName, conn)
            ' SchemaOnly asks only for column metadata, so no rows are read, and GetSchemaTable
            ' yields one row per result column.
            Dim sdr As SqlDataReader = cmd.ExecuteReader(CommandBehavior.SchemaOnly)

            dt = sdr.GetSchemaTable()

            sdr.Close()
        Finally
            conn.Close()
        End Try

        Dim dr As DataRow
        Dim strSql As String = da.LocalizedStrings.al() & strTableName & da.LocalizedStrings.aM()
        Dim strColumnName, strColumnDbType As String
        Dim IsLast As Boolean

        For Each dr In dt.Rows

            strColumnName = dr.Item(da.LocalizedStrings.am())

            ' When the am() value equals aN() or an(), the same schema row's ao() value is
            ' appended between aO() and aE().
            If strColumnName = da.LocalizedStrings.aN() Or strColumnName = da.LocalizedStrings.an() Then _
                strColumnName += da.LocalizedStrings.aO() & dr.Item(da.LocalizedStrings.ao()) & da.LocalizedStrings.aE()

            IsLast = dr.Item(da.LocalizedStrings.aP())

            strColumnDbType = dr.Item(da.LocalizedStrings.ap())

            ' One type value, aQ(), is replaced by aq() before it is written out.
            If strColumnDbType = da.LocalizedStrings.aQ() Then strColumnDbType = da.LocalizedStrings.aq()

            ' Each schema row adds aR(), the type, i(), the name and then ar(), so every column,
            ' the last included, ends with the separator ar().
            strSql &= da.LocalizedStrings.aR() & strColumnDbType & da.LocalizedStrings.i() & strColumnName & da.LocalizedStrings.ar()

        Next

        ' Cuts the final ar() so separators remain only between columns. For example, with a
        ' two-character ar() and three columns, the last two characters are dropped. With no
        ' schema rows nothing was appended, so nothing is removed.
        If dt.Rows.Count <> 0 Then strSql = strSql.Remove(strSql.Length - Len(da.LocalizedStrings.ar()), Len(da.LocalizedStrings.ar()))

        Return strSql & da.LocalizedStrings.aS()

    End Function
    Public Function BuildQualifiedTableName(ByVal strTableName As String,
                                 ByVal strTableSchema As String,
                                 ByVal sHost As String,
                                 ByVal sDatabase As String) As String
        ' Joins database, host, table and schema in that order between fixed pieces, with no
        ' lookup against the server.
        Return da.LocalizedStrings.[as]() & sDatabase & da.LocalizedStrings.aT() & sHost & da.LocalizedStrings.ag() & strTableName & da.LocalizedStrings.at() & strTableSchema
    End Function
    ''' <summary>
    ''' Opens con and, when strTable differs from da.LocalizedStrings.B(), runs aL() followed by the
    ''' table name as a non-query; DescribeColumns uses the same aL() prefix. Success returns aU(),
    ''' and any exception returns au() followed by its message instead of throwing. This method does
    ''' not close con.
    ''' </summary>
    Public Function OpenAndExecute(ByVal con As OleDbConnection, Optional ByVal strTable As String = "") As String

        Cursor.Current = Cursors.WaitCursor

        Try

            con.Open()

            If strTable <> da.LocalizedStrings.B() Then Call New OleDbCommand(da.LocalizedStrings.aL() & strTable, con).ExecuteNonQuery()

            Return da.LocalizedStrings.aU()

        Catch ex As Exception
            Return da.LocalizedStrings.au() & ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Collects the aV() field of each row in the OLE DB Columns schema for strTable. The
    ''' restriction array follows the order catalog, schema, table, column, so only the table name
    ''' filters.
    ''' </summary>
    Public Function GetOleColumnValues(ByVal con As OleDbConnection, ByVal strTable As String) As ArrayList

        Dim col As New ArrayList

        Cursor.Current = Cursors.WaitCursor

        Try

            con.Open()

            Dim dt As DataTable = con.GetOleDbSchemaTable(OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, strTable, Nothing})

            For Each dr As DataRow In dt.Rows
                col.Add(dr.Item(da.LocalizedStrings.aV()))
            Next

        Catch

        End Try

        ' Any error, including Open on a connection that is already open, is swallowed, so the
        ' list may be empty or hold only the columns added before the failure.
        Return col

    End Function
    ''' <summary>
    ''' Runs an ODBC browse-connect with the input da.LocalizedStrings.av(). It returns the
    ''' comma-separated entries that the aW() regex captures from the driver's output, or an empty
    ''' array when the capture equals B().
    ''' </summary>
    Public Function GetOdbcDataSources() As String()

        ' 1024 NUL characters form the output buffer, and its length is passed as the most the
        ' driver may write; the result is read back from this string.
        Dim InstanceName As String = New String(Chr(0), 1024)
        Dim ServerName As String = da.LocalizedStrings.av()
        Dim hEnv As IntPtr
        Dim hDbc As IntPtr
        Dim outLength As Integer

        Cursor.Current = Cursors.WaitCursor
        SQLAllocEnv(hEnv)
        SQLAllocConnect(hEnv, hDbc)
        SQLBrowseConnect(hDbc, ServerName, Len(ServerName), InstanceName, Len(InstanceName), outLength)

        SQLDisconnect(hDbc)
        SQLFreeConnect(hDbc)
        SQLFreeEnv(hEnv)
        Cursor.Current = Cursors.Arrow

        ' Only capture group 1 of the first match is used, and no match gives an empty Value.
        InstanceName = System.Text.RegularExpressions.Regex.Match(InstanceName, da.LocalizedStrings.aW()).Groups(1).Value

        If InstanceName <> da.LocalizedStrings.B() Then

            Dim result() As String = InstanceName.Split(","c)

            ' A first entry equal to aj() is replaced by the value read from HKLM key aw(), value
            ' aX(), with B() as the fallback passed to Common.RegQuickRead.
            If result(0) = da.LocalizedStrings.aj() Then
                result(0) = Common.RegQuickRead(RegistryHive.LocalMachine, da.LocalizedStrings.aw(), da.LocalizedStrings.aX(), da.LocalizedStrings.B())
            End If

            Return result

        Else

            ' Returns a zero-length String array rather than Nothing, so callers can loop over the
            ' result without a null check.
            Return Array.CreateInstance(GetType(String), 0)

        End If

    End Function

    'Time routines
    Public Function GetUtcTimestamp() As String

        Dim CurrTime As Date

        CurrTime = Now()
        ' Local Now is converted to UTC, then formatted with the pattern ax() under the current
        ' culture.
        CurrTime = CurrTime.ToUniversalTime()

        Return CurrTime.ToString(da.LocalizedStrings.ax())

    End Function

    Public Function SplitPair(ByVal sObjectName As String, Optional ByVal sDl As String = "-") As KeyValuePair(Of String, String)

        ' Splits at the first sDl and trims both sides. For example, "a - b" gives I = 2, Left
        ' yields "a " and Right takes 5 - 2 - 1 = 2 characters, " b", so the pair is ("a", "b").
        ' Without sDl the function ends without a Return and gives a pair whose key and value are
        ' Nothing.
        Dim I As Integer = sObjectName.IndexOf(sDl)

        If I <> -1 Then

            Return New KeyValuePair(Of String, String)(Left(sObjectName, I).Trim(), Right(sObjectName, sObjectName.Length - I - 1).Trim())

        End If

    End Function

    Public Function ToSafeString(ByVal value As Object) As String
        Try
            ' Nothing and DBNull become da.LocalizedStrings.B(), as does any value that CStr
            ' cannot convert.
            If value Is Nothing OrElse TypeOf (value) Is DBNull Then
                Return CStr(da.LocalizedStrings.B())
            Else
                Return CStr(value)
            End If
        Catch
            Return CStr(da.LocalizedStrings.B())
        End Try
    End Function
    Public Function ToGuid(ByVal value As Object) As Guid
        Try
            ' Nothing, DBNull and any value that CType cannot convert to Guid all give Guid.Empty.
            If value Is Nothing OrElse TypeOf (value) Is DBNull Then
                Return Guid.Empty
            Else
                Return CType(value, Guid)
            End If
        Catch
            Return Guid.Empty
        End Try
    End Function
    Public Function ToIntSafe(ByVal value As Object) As Integer
        ' Gives the same result as ToIntChecked for every input.
        Return ToIntChecked(value)
    End Function
    Public Function ToLongSafe(ByVal value As Object) As Long
        Try
            ' Same screening as ToIntChecked but converts to Long, so "99999999999" returns
            ' 99999999999 instead of overflowing.
            If TypeOf (value) Is DBNull OrElse value Is Nothing OrElse IsNumericText(CStr(value)) = False Then
                Return 0
            Else
                Return CType(value, Long)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function ToIntChecked(ByVal value As Object) As Integer
        Try
            ' Text must pass IsNumericText before conversion, otherwise the result is 0, and
            ' conversion errors also give 0. For example, "42" gives 42, and "4x" fails the check.
            ' "99999999999" passes the check but overflows Integer, so the Catch returns 0.
            If TypeOf (value) Is DBNull OrElse value Is Nothing OrElse IsNumericText(CStr(value)) = False Then
                Return 0
            Else
                Return CType(value, Integer)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function IsNumericText(ByVal value As String) As Boolean

        ' A value equal to B() is rejected. A lowercased value matching x() or Z() is accepted
        ' outright. Anything else must reduce to digits only.
        If value = da.LocalizedStrings.B() Then

            Return False

        ElseIf ToSafeString(value).ToLower() = da.LocalizedStrings.x() OrElse ToSafeString(value).ToLower() = da.LocalizedStrings.Z() Then

            Return True

        Else

            Dim s As String = value

            ' TrimStart removes every leading hyphen, so "--5" is checked as "5". A lone "-"
            ' leaves nothing to check and is accepted.
            s = s.TrimStart("-"c)
            s = s.Replace(da.LocalizedStrings.O(), da.LocalizedStrings.B())

            For Each ch As Char In s
                ' 48 to 57 are the ASCII codes of '0' to '9'.
                If Asc(ch) < 48 OrElse Asc(ch) > 57 Then
                    Return False
                End If
            Next

            Return True

        End If

    End Function
    Public Function ToDoubleSafe(ByVal value As Object) As Double
        Try
            ' Unlike ToIntChecked there is no text screening: any value that CType converts to
            ' Double is returned, and a failure gives 0.
            If TypeOf (value) Is DBNull OrElse value Is Nothing Then
                Return 0
            Else
                Return CType(value, Double)
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function
    Public Function ToDateSafe(ByVal value As Object, _
                               Optional ByVal strFormatToParse As String = Nothing, _
                               Optional ByVal strDefaultValue As String = "2035-12-31 23:59:59") As Date
        Return ParseDateSafe(value, strFormatToParse, strDefaultValue)
    End Function
    ''' <summary>
    ''' Nothing, DBNull and any parse failure all yield strDefaultValue, read with CDate under the
    ''' current culture. With a format, the value must be a string, and it is parsed exactly with
    ''' provider Common.CultureUS.
    ''' </summary>
    Public Function ParseDateSafe(ByVal value As Object, _
                                  Optional ByVal strFormatToParse As String = Nothing, _
                                  Optional ByVal strDefaultValue As String = "2035-12-31 23:59:59") As Date

        Try

            If TypeOf (value) Is DBNull OrElse value Is Nothing Then
                Return CDate(strDefaultValue)
            Else
                If strFormatToParse Is Nothing Then
                    ' Without a format, a Date passes through unchanged and any other value goes
                    ' through VB's Date conversion.
                    Return CType(value, Date)
                Else
                    Return DateTime.ParseExact(CType(value, String), strFormatToParse, Common.CultureUS)
                End If
            End If

        Catch ex As Exception
            Return CDate(strDefaultValue)
        End Try

    End Function
    Public Function NormalizeQuotes(ByVal sData As String) As String
        ' Nothing stays Nothing. Otherwise every occurrence of b() is replaced by aY().
        If sData Is Nothing Then
            Return Nothing
        Else
            sData = sData.Replace(CStr(da.LocalizedStrings.b()), da.LocalizedStrings.aY())
            Return sData
        End If
    End Function
    Public Function GetSqlTypeName(ByVal iDbType As Integer) As String
        ' Maps an integer type code to a type name. Codes 200 and 202 share one name, and any code
        ' not listed returns B().
        Select Case iDbType
            Case 128 : Return da.LocalizedStrings.ay()
            Case 11 : Return da.LocalizedStrings.aZ()
            Case 129 : Return da.LocalizedStrings.az()
            Case 135 : Return da.LocalizedStrings.BA()
            Case 131 : Return da.LocalizedStrings.Ba()
            Case 5 : Return da.LocalizedStrings.BB()
            Case 205 : Return da.LocalizedStrings.Bb()
            Case 3 : Return da.LocalizedStrings.BC()
            Case 6 : Return da.LocalizedStrings.Bc()
            Case 130 : Return da.LocalizedStrings.BD()
            Case 203 : Return da.LocalizedStrings.Bd()
            Case 200, 202 : Return da.LocalizedStrings.aN()
            Case 4 : Return da.LocalizedStrings.BE()
            Case 2 : Return da.LocalizedStrings.Be()
            Case 201 : Return da.LocalizedStrings.BF()
            Case 17 : Return da.LocalizedStrings.Bf()
            Case 72 : Return da.LocalizedStrings.BG()
            Case 204 : Return da.LocalizedStrings.Bg()
            Case Else : Return da.LocalizedStrings.B()
        End Select
    End Function


End Module
End Namespace
