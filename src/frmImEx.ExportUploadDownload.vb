' Moves data between this store's database and a remote web server in three passes, plus one
' importer. ExportData picks the tables in I_TableName that are due for export and hands each one
' to a per-table export routine. UploadData posts every file in the export folder; once the
' server's reply matches the file's size, it stamps UploadDateTime on the exported rows and
' deletes the file. DownloadData reads MASTER.txt and a branch list from the server and fetches
' the files they name into the import folder, while ImportDataPODetail turns such a workbook into
' one INSERT into T_PODetail. Each of the three passes switches the thread culture to en-US while
' it runs, drives the shared PBLoading/lblLoading display, and calls LoadData before and after.
Imports System.IO
Imports System.Net
Imports OfficeOpenXml
Imports System.Management
Imports System.Threading

Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one export pass. A table that fails is logged and skipped, while failures in the
    ''' preparation calls or the table query are swallowed, so the progress display and the culture
    ''' are still reset.
    ''' </summary>
    Sub ExportData()
        Call LoadData()

        Dim functionReturnValue As Boolean
        Dim Row As Integer
        Dim oDs As DataSet
        Dim strSQL As String = ""
        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim strTableName As String
        Dim strFldNoTrans As String
        Dim KodeFileExport As String
        Dim strNamaFile As String

        ' en-US is forced so that dates and numbers turned into SQL text use one format whatever
        ' the machine's regional settings are; the saved oCulture is put back at the end.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        functionReturnValue = False
        Try
            ' Each preparation procedure is attempted on its own, and an error in either is
            ' ignored so the export still goes on.
            modDataAccess.da_ExecSQL("exec PrepareExportPOS " & modProcess.pc_StrToSQL(m_strBranchID))
        Catch ex As Exception

        End Try
        Try
            modDataAccess.da_ExecSQL("exec PrepareReExport")
        Catch ex As Exception

        End Try

        Try
            ' A table is due when the minutes from LastExport to m_dtTime exceed ScheduleExport
            ' read as a duration. With ScheduleExport 01:30 the limit is 1*60+30 = 90, so a table
            ' last exported 100 minutes earlier is picked and one exported 60 minutes earlier is
            ' not.
            strSQL = "SELECT DISTINCT * FROM I_TableName WHERE StsActive = 1 AND DateDiff(Minute, LastExport," & modProcess.pc_StrToSQL(m_dtTime) & ") > DATEPART(hh,ScheduleExport) * 60 + DATEPART(mi,ScheduleExport)"

            oDs = modDataAccess.da_GetDS(strSQL)

            If oDs.Tables(0).Rows.Count > 0 Then
                PBLoading.Minimum = 0
                PBLoading.Maximum = oDs.Tables(0).Rows.Count
                For Row = 0 To oDs.Tables(0).Rows.Count - 1
                  Try
                    strTableName = oDs.Tables(0).Rows(Row).Item("TableName")
                    strFldNoTrans = oDs.Tables(0).Rows(Row).Item("FldNoTrans")
                    KodeFileExport = oDs.Tables(0).Rows(Row).Item("KodeFileExport")
                    strNamaFile = oDs.Tables(0).Rows(Row).Item("Name")

                    PBLoading.Maximum = oDs.Tables(0).Rows.Count
                    PBLoading.Value = Row + 1
                    lblLoading.Text = Row + 1 & ". Check Data " & strNamaFile & " ....."
                    ' The one-second pause and DoEvents let the label and bar repaint before each
                    ' table, so a pass over n tables takes at least n seconds.
                    Threading.Thread.Sleep(1000)
                    Application.DoEvents()

                    ' Dispatch goes by table name first, then by export code; POS rows are
                    ' selected, but nothing is exported for them here.
                    If strTableName = "POS" Then

                    ElseIf strTableName = "T_TopUpIsmart" Then
                        functionReturnValue = ExportDataTopUp(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)
                    ElseIf strTableName = "M_Member" Then
                        functionReturnValue = ExportDataMember(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)
                    ElseIf strTableName = "M_UserAttendance" Then
                        functionReturnValue = ExportDataAttendance(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)
                    ElseIf strTableName = "M_Coupon" Then
                        functionReturnValue = ExportDataVoucher(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)
                    Else
                        ' These seven codes go to ExportDataOther2 and every other code goes to
                        ' ExportDataOther.
                        If KodeFileExport = "BPH" Or KodeFileExport = "BPD" Or KodeFileExport = "BPY" Or KodeFileExport = "BPSH" Or KodeFileExport = "BPSD" Or KodeFileExport = "BPSY" Or KodeFileExport = "PMD" Then
                            functionReturnValue = ExportDataOther2(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)

                        Else
                            functionReturnValue = ExportDataOther(CDate(oDs.Tables(0).Rows(Row).Item("LastExport")), CDate(oDs.Tables(0).Rows(Row).Item("ScheduleExport")), KodeFileExport, strTableName, strFldNoTrans, strNamaFile, Row)
                        End If
                    End If
                  Catch ex As Exception
                    ' A table that fails, such as a row with a null field, is logged and the
                    ' tables after it are still exported.
                    modLog.ErrLog(ex.Message, "ExportData")
                  End Try
                Next
            End If
        Catch

        End Try

        Call LoadData()
        PBLoading.Minimum = 0
        PBLoading.Maximum = 0
        PBLoading.Value = 0
        lblLoading.Text = ""

        ' functionReturnValue holds only the result of the last export call that completed, so the
        ' balloon depends on the final dispatched table; a pass with no due tables shows nothing.
        If functionReturnValue Then
            NotifyIcon1.ShowBalloonTip(1000, "Export Data .....", "Finish export data", ToolTipIcon.Info)
        End If

        Threading.Thread.CurrentThread.CurrentCulture = oCulture
    End Sub

    ''' <summary>
    ''' Only files whose upload the server confirms are stamped and deleted; any other file stays in
    ''' the export folder and is tried again on the next run.
    ''' </summary>
    Public Sub UploadData()
        NotifyIcon1.ShowBalloonTip(1000, "Upload Data .....", "Time to upload data", ToolTipIcon.Info)

        Call LoadData()

        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim oDs As DataSet

        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")

        Try
            PBLoading.Value = 0
            PBLoading.Minimum = 0
            ' The bar's maximum is the file count at this moment; the loop below lists the folder
            ' again.
            PBLoading.Maximum = Directory.GetFiles(m_strFolderExport).Count
            lblLoading.Text = "Process Upload file "
            Dim dtLastUpload As DateTime

            ' The time is taken before any upload, so LastUpload records when the pass began.
            dtLastUpload = Now

            Threading.Thread.Sleep(2000)
            Application.DoEvents()

            ' Path here is each full file name returned by GetFiles, not System.IO.Path.
            For Each Path In Directory.GetFiles(m_strFolderExport)
                PBLoading.Value = PBLoading.Value + 1
                Threading.Thread.Sleep(500)
                Application.DoEvents()
                Try
                    Dim dFile As New FileInfo(Path)
                    Dim client As New WebClient()
                    ' The file is posted as multipart form data to HttpAddr and the reply bytes
                    ' are read as ASCII text. The upload counts as done only when that text equals
                    ' the file's length in bytes, for example a reply of 2048 for a 2048-byte
                    ' file.
                    Dim result As Byte() = client.UploadFile(HttpAddr.ToString(), "POST", Path)

                    ' get server response back.
                    If dFile.Length = System.Text.Encoding.ASCII.GetString(result) Then
                        Dim ExportedFileNo As String
                        Dim FileNamePath As String
                        Dim SQl As String

                        ' ExportedFileNo is the file name without folder, ".xls" or ".7z"; for
                        ' "B01_X_PSH_7.7z" the rows with "B01_X_PSH_7" are stamped.
                        ExportedFileNo = Path.Replace(m_strFolderExport, "")
                        FileNamePath = Path.Replace(m_strFolderExport, "")

                        ExportedFileNo = ExportedFileNo.Replace(".xls", "").Replace(".7z", "")

                        Dim Splt As String()
                        Dim KodeFileExport As String
                        ' The code is the third "_" segment of the file name, whatever the export
                        ' folder is called.
                        Splt = FileNamePath.ToString.Trim.Split("_")
                        KodeFileExport = Splt(2)
                        ' Each code picks the table whose rows carry this ExportedFileNo: PSH or
                        ' POS stamp S_POS, PSD or POD stamp S_POSDetail, PSB or POB stamp
                        ' S_POSBOM, PSY or POP stamp S_POSPaymentMethod, PSP stamps S_POSPromo and
                        ' PSO stamps S_POSPromoDetail.
                        If KodeFileExport = "PSH" Or KodeFileExport = "POS" Then
                            SQl = "UPDATE S_POS SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport = "PSD" Or KodeFileExport = "POD" Then
                            SQl = "UPDATE S_POSDetail SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport = "PSB" Or KodeFileExport = "POB" Then
                            SQl = "UPDATE S_POSBOM SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport = "PSY" Or KodeFileExport = "POP" Then
                            SQl = "UPDATE S_POSPaymentMethod SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport = "PSP" Then
                            SQl = "UPDATE S_POSPromo SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport = "PSO" Then
                            SQl = "UPDATE S_POSPromoDetail SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                            modDataAccess.da_ExecSQL(SQl)
                        ElseIf KodeFileExport <> "MBR" And KodeFileExport <> "VCR" Then
                            SQl = "SELECT * FROM I_TableName WHERE KodeFileExport = " & modProcess.pc_StrToSQL(KodeFileExport)
                            oDs = modDataAccess.da_GetDS(SQl)
                            If oDs.Tables(0).Rows.Count > 0 Then
                                SQl = "UPDATE " & oDs.Tables(0).Rows(0).Item("TableName") & " SET UploadDateTime = " & modProcess.pc_StrToSQL(Now) & " WHERE ExportedFileNo = " & modProcess.pc_StrToSQL(ExportedFileNo)
                                modDataAccess.da_ExecSQL(SQl)
                            End If
                        End If


                        ' The file is removed only after a confirmed upload; an exception anywhere
                        ' in this block skips the deletion and moves on to the next file.
                        My.Computer.FileSystem.DeleteFile(Path)
                    End If
                Catch ex As Exception

                End Try
            Next

            ' LastUpload is saved only when the pass gets past listing the folder, so a missing
            ' export folder leaves it unchanged.
            My.Settings.LastUpload = Format(dtLastUpload, "yyyy-MM-dd HH:mm:ss")
            My.Settings.Save()
        Catch ex As Exception

        End Try

        Call LoadData()
        PBLoading.Minimum = 0
        PBLoading.Maximum = 0
        PBLoading.Value = 0
        lblLoading.Text = ""

        NotifyIcon1.ShowBalloonTip(1000, "Upload Data .....", "Finish upload data", ToolTipIcon.Info)
        Threading.Thread.CurrentThread.CurrentCulture = oCulture
    End Sub

    ''' <summary>
    ''' Two lists are fetched in turn. Files in MASTER.txt are taken only when newer than the stored
    ''' StoreLastDownload for their code, while every file in the branch's own list is taken and
    ''' then reported to URLDelete.
    ''' </summary>
    Public Sub DownloadData()
        NotifyIcon1.ShowBalloonTip(1000, "Download Data .....", "Time to download data", ToolTipIcon.Info)

        Call LoadData()

        Dim oCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim Path As String = ""
        Dim oDsHO As DataSet

        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")

        Dim sr As StreamReader
        Dim blnPasti As Boolean = False
        Dim blnDownload As Boolean = False
        Dim blnDownloadGeneral As Boolean = False


        ' The old list files are removed first. If either one is locked by another process the
        ' whole pass is abandoned; any other error here is ignored.
        Try
            If File.Exists(m_strFolderImport + "MASTER.txt") Then
                My.Computer.FileSystem.DeleteFile(m_strFolderImport + "MASTER.txt")
            End If

            If File.Exists(m_strFolderImport + m_strBranchID + ".txt") Then
                My.Computer.FileSystem.DeleteFile(m_strFolderImport + m_strBranchID + ".txt")
            End If
        Catch ex As Exception
            If ex.Message.Contains("because it is being used by another process.") Then
                Threading.Thread.CurrentThread.CurrentCulture = oCulture
                Exit Sub
            End If
        End Try

        Try
            ' Only a WebException is caught around the MASTER.txt step, so a failed download here
            ' skips straight to the branch list.
            My.Computer.Network.DownloadFile(HttpAddrDownload & "MASTER.txt", m_strFolderImport + "MASTER.txt")

            Dim KodeFileExportGeneral, KodeFileExportTemp, StoreLastDownloadFileName, strNamafile, strSQLHO As String
            KodeFileExportGeneral = ""

            If File.Exists(m_strFolderImport + "MASTER.txt") Then
                sr = New StreamReader(m_strFolderImport + "MASTER.txt")
                blnDownloadGeneral = False
                Do
                    strNamafile = sr.ReadLine
                    If Not String.IsNullOrEmpty(strNamafile) Then

                        blnPasti = False
                        Try
                            ' Each MASTER.txt line is split on "_". The first three segments form
                            ' the file name to fetch, the second (without ".xls") is the export
                            ' code, and the fourth is compared with StoreLastDownload. For
                            ' "A_PRD_1_5" the file is "A_PRD_1", the code "PRD" and the marker
                            ' "5".
                            Path = strNamafile.ToString.Trim.Split("_")(0) + "_" + strNamafile.ToString.Trim.Split("_")(1) + "_" + strNamafile.ToString.Trim.Split("_")(2)
                            KodeFileExportTemp = strNamafile.ToString.Trim.Split("_")(1).Replace(".xls", "")

                            ' Only the first line in a run of consecutive lines with the same code
                            ' checks I_ExpHOTableName; later lines in that run reuse
                            ' blnDownloadGeneral, so the check applies once per consecutive group.
                            If KodeFileExportGeneral <> KodeFileExportTemp Then
                                KodeFileExportGeneral = KodeFileExportTemp
                                StoreLastDownloadFileName = strNamafile.ToString.Trim.Split("_")(3)
                                blnDownloadGeneral = False

                                strSQLHO = "SELECT DISTINCT * FROM I_ExpHOTableName WHERE KodeFileExport = " & modProcess.pc_StrToSQL(KodeFileExportTemp)
                                oDsHO = modDataAccess.da_GetDS(strSQLHO)

                                ' With no I_ExpHOTableName row for the code, nothing in the group
                                ' is fetched; a null StoreLastDownload means the group is fetched.
                                If oDsHO.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(oDsHO.Tables(0).Rows(0).Item("StoreLastDownload")) = False Then
                                        ' A group is fetched only when the stored value is less
                                        ' than the line's fourth segment.
                                        If oDsHO.Tables(0).Rows(0).Item("StoreLastDownload") < StoreLastDownloadFileName Then
                                            blnPasti = True
                                            blnDownloadGeneral = True
                                        End If
                                    Else
                                        blnPasti = True
                                        blnDownloadGeneral = True
                                    End If
                                End If
                            Else
                                If blnDownloadGeneral Then
                                    blnPasti = True
                                End If
                            End If

                        Catch ex As Exception

                        End Try

                        ' blnPasti is cleared for each line, so a line that fails to parse is not
                        ' fetched; IsInImportFolder rejects names that would resolve outside
                        ' m_strFolderImport.
                        If blnPasti AndAlso IsInImportFolder(Path) Then
                            Try
                                If File.Exists(m_strFolderImport + Path) Then
                                    My.Computer.FileSystem.DeleteFile(m_strFolderImport + Path)
                                End If
                                My.Computer.Network.DownloadFile(HttpAddrDownload & Path, m_strFolderImport + Path)
                                Dim dFile As New FileInfo(m_strFolderImport + Path)

                                ' The group's marker is written after each fetched file, so a
                                ' later run that sees the same marker skips the whole group.
                                strSQLHO = "UPDATE I_ExpHOTableName SET StoreLastDownload = " & modProcess.pc_StrToSQL(StoreLastDownloadFileName) & " WHERE KodeFileExport = " & modProcess.pc_StrToSQL(KodeFileExportTemp)
                                modDataAccess.da_ExecSQL(strSQLHO)

                                blnDownload = True
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                Loop Until sr.EndOfStream
                sr.Close()
            End If


        Catch ex As System.Net.WebException

        End Try

        ' The branch list is read only when a branch ID is set, and its lines are plain file names
        ' with no freshness check.
        If m_strBranchID <> "" Then
            Try
                My.Computer.Network.DownloadFile(HttpAddrDownload & m_strBranchID & ".txt", m_strFolderImport + m_strBranchID + ".txt")
                If File.Exists(m_strFolderImport + m_strBranchID + ".txt") Then
                    sr = New StreamReader(m_strFolderImport + m_strBranchID + ".txt")
                    Do
                        Path = sr.ReadLine
                        ' A null line read at the end of the file, or a name leaving the import
                        ' folder, makes IsInImportFolder return False and is skipped.
                        If IsInImportFolder(Path) Then
                            Try
                                If File.Exists(m_strFolderImport + Path) Then
                                    My.Computer.FileSystem.DeleteFile(m_strFolderImport + Path)
                                End If
                                My.Computer.Network.DownloadFile(HttpAddrDownload & Path, m_strFolderImport + Path)

                                Dim wClient As New WebClient()
                                Dim dFile As New FileInfo(m_strFolderImport + Path)
                                ' After each download the server is called at URLDelete with the
                                ' file name followed by "&sz=" and the downloaded size in bytes,
                                ' for example "a.xls&sz=4096".
                                Dim urlRecord As String = URLDelete & Path & "&sz=" & dFile.Length

                                Dim response As String = wClient.DownloadString(urlRecord)

                                blnDownload = True
                            Catch ex As Exception

                            End Try
                        End If
                    Loop Until sr.EndOfStream
                    sr.Close()
                End If
            Catch ex As Exception

            End Try
        End If


        ' LastDownload is updated whether or not anything arrived, and only the balloon text tells
        ' the two outcomes apart; blnDownload is set by any file fetched from either list.
        If blnDownload Then
            My.Settings.LastDownload = Now()
            My.Settings.Save()
            NotifyIcon1.ShowBalloonTip(1000, "Download Data .....", "Finish download data", ToolTipIcon.Info)
        Else
            My.Settings.LastDownload = Now()
            My.Settings.Save()
            NotifyIcon1.ShowBalloonTip(1000, "Download Data .....", "No download data available", ToolTipIcon.Info)
        End If
        Call LoadData()
        PBLoading.Minimum = 0
        PBLoading.Maximum = 0
        PBLoading.Value = 0
        lblLoading.Text = ""

        Threading.Thread.CurrentThread.CurrentCulture = oCulture
    End Sub

    ''' <summary>
    ''' Returns True only when the built INSERT ran and reported success, and only then is the
    ''' workbook deleted; any exception returns False and keeps the file.
    ''' </summary>
    Public Function ImportDataPODetail(ByVal FileName As String) As Boolean
        Dim IntCol As Integer = 1
        Dim intRowMax As Integer = 2
        Dim strKolomInsert As String = ""
        Dim strKolomSelect As String = ""
        Dim intCounter As Double = 0
        Dim strSql As String = ""
        Dim functionReturnValue As Boolean = False
        Try
            Using objExcel As New ExcelPackage(New System.IO.FileInfo(m_strFolderImport + Trim(FileName)))
            If Not IsNothing(objExcel) Then
                Dim oBook As ExcelWorkbook
                Dim oSheet As ExcelWorksheet

                oBook = objExcel.Workbook
                oSheet = oBook.Worksheets(1)

                ' Row 1 is read as column headers from column A rightwards until the first blank
                ' cell, and intCounter ends as the column count. Each name is bracketed with "]"
                ' doubled, so "Qty]X" becomes [Qty]]X].
                Do While Trim(oSheet.Cells(1, IntCol).Value) <> ""
                    strKolomInsert = strKolomInsert & IIf(strKolomInsert = "", "", ", ") & "[" & Trim(oSheet.Cells(1, IntCol).Value).Replace("]", "]]") & "]"
                    strKolomSelect = strKolomSelect & IIf(strKolomSelect = "", " a.", ", a.") & "[" & Trim(oSheet.Cells(1, IntCol).Value).Replace("]", "]]") & "]"
                    IntCol = IntCol + 1
                    intCounter += 1
                Loop

                strSql = "INSERT INTO T_PODetail  (" & strKolomInsert & ")  SELECT " & strKolomSelect & " FROM ("

                IntCol = 1
                ' Data rows start at row 2 and stop at the first row whose column A is blank; each
                ' one becomes a SELECT of literals joined to the others by UNION ALL.
                Do While Not (Trim(oSheet.Cells(intRowMax, 1).Value) = "")
                    If intRowMax > 2 Then
                        strSql = strSql & " UNION ALL "
                    End If

                    strSql = strSql & " SELECT "
                    For i As Integer = 1 To intCounter
                        ' A cell whose text is exactly NULL becomes SQL NULL and every other value
                        ' goes through pc_StrToSQL. For headers PONo, ItemId and Qty and a row P1,
                        ' I1, NULL, this emits pc_StrToSQL(P1) AS [PONo], pc_StrToSQL(I1) AS
                        ' [ItemId], NULL AS [Qty].
                        strSql = strSql & IIf(Trim(oSheet.Cells(intRowMax, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(oSheet.Cells(intRowMax, i).Value))) & " AS [" & Trim(oSheet.Cells(1, i).Value).Replace("]", "]]") & "]" & IIf(i = intCounter, "", ", ")
                    Next

                    intRowMax += 1
                Loop
                ' The left join keeps only rows whose PONo and ItemId pair is not already in
                ' T_PODetail, so importing the same sheet again adds nothing; the sheet therefore
                ' needs PONo and ItemId columns.
                strSql = strSql & ") a  LEFT JOIN T_PODetail b ON b.PONo = a.PONo AND b.ItemId = a.ItemId  WHERE COALESCE(b.PONo, '') = ''"

                functionReturnValue = da_ExecSQL(strSql)

                If functionReturnValue Then
                    My.Computer.FileSystem.DeleteFile(m_strFolderImport + Trim(FileName))
                End If
            End If
            End Using
        Catch ex As Exception

        End Try

        Return functionReturnValue
    End Function

    ''' <summary>
    ''' Resolves both the import folder and folder plus name to full paths and accepts the name only
    ''' when the result lies below the folder. With m_strFolderImport "C:\Imp\", "a.xls" gives
    ''' "C:\Imp\a.xls" and passes, while "..\a.xls" gives "C:\a.xls" and fails; null or empty names
    ''' and any path error return False.
    ''' </summary>
    Private Function IsInImportFolder(ByVal strName As String) As Boolean
        If String.IsNullOrEmpty(strName) Then Return False
        Try
            Dim strBase As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(m_strFolderImport), ".", m_strFolderImport))
            Dim strTarget As String = System.IO.Path.GetFullPath(m_strFolderImport + strName)
            ' When the folder ends with a separator or is empty (meaning the current directory),
            ' the base is made to end with a separator, so a sibling such as C:\Import\x does not
            ' match the base C:\Imp.
            If String.IsNullOrEmpty(m_strFolderImport) OrElse m_strFolderImport.EndsWith("\") OrElse m_strFolderImport.EndsWith("/") Then
                If Not strBase.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then
                    strBase = strBase + System.IO.Path.DirectorySeparatorChar
                End If
            End If
            ' The length check rejects a name that resolves to the folder itself.
            Return strTarget.Length > strBase.Length AndAlso strTarget.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
