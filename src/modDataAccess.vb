''' <summary>
''' Wraps SQL Server access for the application: each query helper builds its own connection from
''' My.Settings.ConnectionString, so no connection or transaction is shared between calls. da_GetDS
''' returns filled DataSets. The da_ExecSQL helpers run statements with or without a transaction and
''' report success as a Boolean, logging failures through ModLog.ErrLog instead of throwing.
''' Connection values are read from Connection.dat by da_CheckConnFile, can be turned into a
''' connection string by da_GetConnString and checked by da_TestConnection. The Config helpers read
''' and write a Config table through da_GetDS and da_ExecSQL, and ERRORLOG appends dated lines to a
''' text file under the application folder.
''' </summary>
Module modDataAccess

#Region "Data Access"


    ''' <summary>
    ''' Returns the query's DataSet, or Nothing after logging any failure, so callers must test for
    ''' Nothing. FillSchema first creates the table shape. Turning constraints off and clearing the
    ''' primary key then lets Fill load rows with duplicate or null key values without a constraint
    ''' error.
    ''' </summary>
    Function da_GetDS(ByVal pi_strQuery As String) As DataSet
        Dim dsData = New DataSet()
        Dim objConn As SqlClient.SqlConnection
        Dim objData As SqlClient.SqlDataAdapter

        ' The connection is never opened here because FillSchema and Fill open a closed connection
        ' themselves and close it again afterwards.
        objConn = New SqlClient.SqlConnection(My.Settings.ConnectionString.ToString())
        objData = New SqlClient.SqlDataAdapter(pi_strQuery, objConn)

        Try
            objData.FillSchema(dsData, SchemaType.Source)
            dsData.EnforceConstraints = False
            dsData.Tables(0).PrimaryKey = Nothing
            ' The one-hour timeout is set after FillSchema, so only Fill gets it and FillSchema
            ' runs with the default command timeout.
            objData.SelectCommand.CommandTimeout = 3600
            objData.Fill(dsData)
            objConn.Close()
            Return dsData
        Catch ex As Exception
            objConn.Close()
            ModLog.ErrLog(ex.Message, "da_GetDS")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs one statement text inside its own transaction and returns True only after Commit. On
    ''' any error it rolls back, logs and returns False, so the text applies fully or not at all,
    ''' even when it holds several statements.
    ''' </summary>
    Function da_ExecSQL(ByVal pi_strQuery As String) As Boolean
        Dim objConn As SqlClient.SqlConnection
        Dim objTrans As SqlClient.SqlTransaction = Nothing
        Dim objCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        objConn = New SqlClient.SqlConnection(My.Settings.ConnectionString.ToString())
        Try
            objConn.Open()
            objTrans = objConn.BeginTransaction
            objCmd.Connection = objConn
            objCmd.Transaction = objTrans
            objCmd.CommandType = CommandType.Text
            objCmd.CommandText = pi_strQuery
            objCmd.CommandTimeout = 3600
            objCmd.ExecuteNonQuery()
            objTrans.Commit()
            ' Clearing the reference after Commit means that if Close throws, the Catch block sees
            ' Nothing and does not try to roll back a transaction that is already committed.
            objTrans = Nothing
            objConn.Close()
            Return True
        Catch ex As Exception
            ' objTrans is still Nothing if Open or BeginTransaction failed, and its Connection is
            ' Nothing once the server has rolled it back, so Rollback runs only when a transaction
            ' is still open.
            If objTrans IsNot Nothing AndAlso objTrans.Connection IsNot Nothing Then objTrans.Rollback()
            objTrans = Nothing
            objConn.Close()
            ModLog.ErrLog(ex.Message, "da_ExecSQL")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does the same work as da_ExecSQL, but its failures are logged under the name da_ExecSQL, so
    ''' log entries from the two cannot be told apart.
    ''' </summary>
    Function da_ExecSQL2(ByVal pi_strQuery As String) As Boolean
        Dim objConn As SqlClient.SqlConnection
        Dim objTrans As SqlClient.SqlTransaction = Nothing
        Dim objCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        objConn = New SqlClient.SqlConnection(My.Settings.ConnectionString.ToString())
        Try
            objConn.Open()
            objTrans = objConn.BeginTransaction
            objCmd.Connection = objConn
            objCmd.Transaction = objTrans
            objCmd.CommandType = CommandType.Text
            objCmd.CommandTimeout = 3600
            objCmd.CommandText = pi_strQuery
            objCmd.ExecuteNonQuery()
            objTrans.Commit()
            objTrans = Nothing
            objConn.Close()
            Return True
        Catch ex As Exception
            If objTrans IsNot Nothing AndAlso objTrans.Connection IsNot Nothing Then objTrans.Rollback()
            objTrans = Nothing
            objConn.Close()
            ModLog.ErrLog(ex.Message, "da_ExecSQL")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a statement with no transaction and the default command timeout, so a text that fails
    ''' part-way keeps whatever it changed before the error. It returns False after logging.
    ''' </summary>
    Function da_ExecSQLNoTrans(ByVal pi_strQuery As String) As Boolean
        Dim objConn As SqlClient.SqlConnection
        Dim objCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        objConn = New SqlClient.SqlConnection(My.Settings.ConnectionString.ToString())
        Try
            objConn.Open()
            objCmd.Connection = objConn
            objCmd.CommandType = CommandType.Text
            objCmd.CommandText = pi_strQuery
            objCmd.ExecuteNonQuery()
            objConn.Close()
            Return True
        Catch ex As Exception
            objConn.Close()
            ModLog.ErrLog(ex.Message, "da_ExecSQLNoTrans")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the array's statements in order on one command and one transaction. If any statement
    ''' fails, the rest are skipped and the earlier ones are rolled back. An empty array commits an
    ''' empty transaction and returns True. A Nothing array throws inside the Try, so it is rolled
    ''' back and the function returns False.
    ''' </summary>
    Function da_ExecSQLArr(ByVal pi_strQuery As String()) As Boolean
        Dim objConn As SqlClient.SqlConnection
        Dim objTrans As SqlClient.SqlTransaction = Nothing
        Dim objCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

        Dim i As Integer

        objConn = New SqlClient.SqlConnection(My.Settings.ConnectionString.ToString())
        Try
            objConn.Open()
            objTrans = objConn.BeginTransaction
            objCmd.Connection = objConn
            objCmd.Transaction = objTrans
            objCmd.CommandType = CommandType.Text

            For i = 0 To pi_strQuery.Length - 1
                objCmd.CommandText = pi_strQuery(i)
                objCmd.ExecuteNonQuery()
            Next

            objTrans.Commit()
            objTrans = Nothing
            objConn.Close()
            Return True
        Catch ex As Exception
            If objTrans IsNot Nothing AndAlso objTrans.Connection IsNot Nothing Then objTrans.Rollback()
            objTrans = Nothing
            objConn.Close()
            ModLog.ErrLog(ex.Message, "da_ExecSQLArr")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' A pi_intWA of 0 selects SQL login with the user name and password; any other value selects
    ''' Windows integrated security and ignores them. For example, server S, database D and flag 1
    ''' give Integrated Security=SSPI;Persist Security Info=False;Data Source=S;Initial Catalog=D.
    ''' </summary>
    Function da_GetConnString(ByVal pi_strServer As String, ByVal pi_strUserNm As String, ByVal pi_strPassword As String, ByVal pi_strDatabase As String, Optional ByVal pi_intWA As Integer = 0) As String
        Dim strResult As String = ""
        If pi_intWA = 0 Then
            strResult = "Persist Security Info=True;Data Source=" & pi_strServer & ";Initial Catalog=" & pi_strDatabase & ";User ID=" & pi_strUserNm & ";Password=" & pi_strPassword
        Else
            strResult = "Integrated Security=SSPI;Persist Security Info=False;Data Source=" & pi_strServer & ";Initial Catalog=" & pi_strDatabase
        End If
        Return strResult
    End Function

    ''' <summary>
    ''' An unreadable connection string throws in the SqlConnection constructor, which is outside
    ''' the Try, so that error reaches the caller instead of producing False.
    ''' </summary>
    Function da_TestConnection(ByVal pi_strConn As String, Optional ByVal pi_blnMSG As Boolean = True) As Boolean
        Dim objConn As SqlClient.SqlConnection
        objConn = New SqlClient.SqlConnection(pi_strConn)
        Try
            objConn.Open()
            objConn.Close()
            Return True
        Catch ex As Exception
            objConn.Close()
            If pi_blnMSG Then MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads five lines in a fixed order (server, user, password, database, flag) and passes each
    ''' one through pc_Decryption. All outputs are reset first, so when the file is missing the
    ''' caller gets empty strings, 0 and False.
    ''' </summary>
    Function da_CheckConnFile(ByRef pi_strServer As String, ByRef pi_strUserNm As String, ByRef pi_strPassword As String, ByRef pi_strDatabase As String, ByRef pi_intWA As Integer) As Boolean
        Dim textReader As System.IO.StreamReader = Nothing
        Try
            pi_strServer = ""
            pi_strUserNm = ""
            pi_strPassword = ""
            pi_strDatabase = ""
            pi_intWA = 0

            If System.IO.File.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "Connection.dat") Then
                textReader = System.IO.File.OpenText(System.AppDomain.CurrentDomain.BaseDirectory & "Connection.dat")
                pi_strServer = pc_Decryption(textReader.ReadLine)
                pi_strUserNm = pc_Decryption(textReader.ReadLine)
                pi_strPassword = pc_Decryption(textReader.ReadLine)
                pi_strDatabase = pc_Decryption(textReader.ReadLine)
                ' A flag that is not numeric throws, and the function closes the file and returns
                ' False even though the earlier outputs are already filled.
                pi_intWA = CInt(pc_Decryption(textReader.ReadLine))
                textReader.Close()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' textReader is still Nothing when the failure came before OpenText.
            If textReader IsNot Nothing Then textReader.Close()
            Return False
        End Try

    End Function

#End Region

#Region "Config"
    ''' <summary>
    ''' Returns the Value of the first matching Config row, or an empty string when there is no row,
    ''' the query fails (da_GetDS gives Nothing and the error is swallowed) or the value is DBNull.
    ''' The loop returns on its first pass, so only row 0 is read.
    ''' </summary>
    Function GET_CONFIG_STR(ByVal pi_strItem As String) As String
        Dim strSQL As String = ""
        Dim dsData As DataSet

        Try
            strSQL = "SELECT Value FROM Config WHERE Item = " & pc_StrToSQL(pi_strItem)
            dsData = da_GetDS(strSQL)

            With dsData.Tables(0)
                Dim i As Integer
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        Return CStr(.Rows(i).Item("Value"))
                    Next
                End If
            End With
        Catch ex As Exception
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' An empty string from GET_CONFIG_STR is taken to mean the item is missing, so an INSERT runs
    ''' first. An item whose stored value is empty also triggers that INSERT, and its result is
    ''' ignored.
    ''' </summary>
    Function SET_CONFIG_STR(ByVal pi_strItem As String, ByVal pi_strValue As String) As Boolean
        Dim strSQL As String = ""
        Dim strValue As String

        Try
            strValue = GET_CONFIG_STR(pi_strItem)
            If strValue = "" Then
                Try
                    strSQL = "INSERT INTO Config (Item, Value) VALUES (" & pc_StrToSQL(pi_strItem) & "," & pc_StrToSQL(pi_strValue) & ")"
                    da_ExecSQL(strSQL)
                Catch ex As Exception
                End Try
            End If

            ' This always runs, including right after an insert, and its result is returned. It
            ' returns True even when no row matches, since da_ExecSQL does not check the affected
            ' count.
            strSQL = "UPDATE Config SET Value = " & pc_StrToSQL(pi_strValue) & " WHERE Item = " & pc_StrToSQL(pi_strItem)
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "Log"


    ''' <summary>
    ''' Appends one line, in the form yyyyMMdd/message, to ImExLog\ErrorLog.txt under the
    ''' application base folder, creating the folder and file as needed. Any failure is swallowed,
    ''' so logging never raises to the caller.
    ''' </summary>
    Public Sub ERRORLOG(ByVal pi_msg As String)
        Dim strDirectory As String = System.AppDomain.CurrentDomain.BaseDirectory
        Dim strLogPath As String
        Dim strLogName As String = "ErrorLog.txt"
        Dim strLogFolder As String = "ImExLog"
        Dim strLogFullPath As String
        Dim objFS As System.IO.StreamWriter
        Dim dtWorkingDate As Date

        strLogPath = strDirectory & "\" & strLogFolder & "\" & strLogName
        strLogFullPath = strDirectory & "\" & strLogFolder
        dtWorkingDate = Date.Now

        Try
            If Not System.IO.Directory.Exists(strLogFullPath) Then
                System.IO.Directory.CreateDirectory(strLogFullPath)
            End If
            If Not System.IO.File.Exists(strLogPath) Then
                ' File.Create returns an open stream; disposing it releases the file so the writer
                ' below can open it.
                System.IO.File.Create(strLogPath).Dispose()
            End If

            ' True opens the file in append mode, so earlier entries are kept.
            objFS = My.Computer.FileSystem.OpenTextFileWriter(strLogPath, True)
            objFS.WriteLine(Format(dtWorkingDate, "yyyyMMdd") & "/" & pi_msg)
            objFS.Close()
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Module
