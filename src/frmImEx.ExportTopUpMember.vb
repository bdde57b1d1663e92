' Exports top-up and member rows from the database into Excel workbooks built with EPPlus, writing
' one file per run and showing progress in lblLoading. Both functions follow the same path. They
' check that the schedule interval has passed since LastExport and that the table has a change
' newer than LastExport. They then query the rows, write a header row and text-formatted data
' rows, save the file under m_strFolderExport, and pass it to FinalizeExport. Last, they stamp
' I_TableName.LastExport with the run's start time. Top-up files are numbered in sequence and each
' exported row is marked with its file name, while member files reuse one name per branch and code
' and are chosen by change date.
Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whether a file was written. i is the caller's zero-based step, shown in the progress
    ''' label as i + 1.
    ''' </summary>
    Public Function ExportDataTopUp(ByVal LastExport As DateTime, ByVal ScheduleExport As DateTime, ByVal strKodeFileExport As String, ByVal strTableName As String, ByVal strFldNoTrans As String, ByVal strNameProcess As String, ByVal i As Integer) As Boolean
        Dim strSQL As String = ""
        ' Captured before any work, so the LastExport stamped at the end is the run's start time,
        ' and rows changed while the export runs stay newer than it.
        Dim dtNow As DateTime = Now
        Dim blnReturn As Boolean = False
        ' Stays 0 when no earlier file number is found, so the first file for a branch is numbered
        ' 1.
        Dim intNoFile As Integer
        Dim appExcel As OfficeOpenXml.ExcelPackage
        Dim wsBook As OfficeOpenXml.ExcelWorksheet
        Dim ExcelWkBk As OfficeOpenXml.ExcelWorkbook
        Dim intCol, intRow As Integer
        Dim strFileName, strTemp1 As String
        ' Runs only when the minutes since LastExport reach the time of day in ScheduleExport,
        ' read as an interval. For example, a ScheduleExport of 01:30 needs 90 minutes, so
        ' LastExport 08:00 with m_dtTime 09:29 gives 89 and skips the export.
        If (DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= ScheduleExport.Hour * 60 + ScheduleExport.Minute) Then
            '-ambil tgl terakhir kali export
            strSQL = "SELECT TOP 1 TopUpDate AS LastChange " & _
            " FROM " & strTableName & " ORDER BY LastChange DESC"
            ' Newest TopUpDate across the whole table, with no branch filter; it only decides
            ' whether to look for pending rows.
            Dim DSLast As DataSet = da_GetDS(strSQL)
            If (DSLast.Tables(0).Rows.Count > 0) Then
                If (IsDBNull(DSLast.Tables(0).Rows(0)("LastChange")) = False) Then
                    ' Goes on only if some top-up is dated after the last export; an empty table
                    ' or a NULL date skips to returning False.
                    If (LastExport < DSLast.Tables(0).Rows(0)("LastChange")) Then
                        Try
                            '=============================================
                            'ambil data baru
                            strSQL = "SELECT * " & _
                            " FROM " & strTableName & _
                            " WHERE BranchId = '" & m_strBranchID & "' AND VoucherSN IS NOT NULL AND " & _
                            "(ExportedFileNo IS NULL)"
                            ' Rows are chosen by ExportedFileNo IS NULL rather than by date, so
                            ' any unmarked row for this branch is exported whatever its TopUpDate,
                            ' and rows without a VoucherSN wait for a later run.
                            Dim dsData As DataSet = da_GetDS(strSQL)
                            'ambil nama file paling akhir
                            strSQL = "SELECT TOP 1 MAX(RIGHT(RTRIM(a.ExportedFileNo), 10)) AS ExportedFileNo " & _
                            "FROM " & strTableName & " a " & _
                            " WHERE a.BranchID = " & pc_StrToSQL(Trim(m_strBranchID))
                            ' Stored names end in a ten-digit zero-padded number, so the last ten
                            ' characters compare as text in numeric order; for example, a stored
                            ' name ending _0000000042 gives 0000000042. MAX over no rows still
                            ' returns one row, holding NULL.
                            Dim dsLastNo As DataSet = da_GetDS(strSQL)
                            'ambil no file paling terakhir
                            If (dsLastNo.Tables(0).Rows.Count > 0) Then
                                ' IsNumeric is False for DBNull, which leaves intNoFile at 0.
                                If (IsNumeric(dsLastNo.Tables(0).Rows(0)("ExportedFileNo"))) Then
                                    ' Converts the padded text through Double, so 0000000042
                                    ' becomes 42.
                                    intNoFile = CInt(CDbl(dsLastNo.Tables(0).Rows(0)("ExportedFileNo")))
                                End If
                            End If
                            ' With nothing pending, no file is written and no file number is used.
                            If (dsData.Tables(0).Rows.Count > 0) Then
                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."
                                '=============================================
                                'karena data ada, siap buat file excel
                                appExcel = New OfficeOpenXml.ExcelPackage
                                ExcelWkBk = appExcel.Workbook
                                ' A new ExcelPackage has no sheets, so the Add branch normally
                                ' runs and names the sheet after the table.
                                If (ExcelWkBk.Worksheets.Count > 0) Then 'create sheet
                                    wsBook = ExcelWkBk.Worksheets(1)
                                Else
                                    wsBook = ExcelWkBk.Worksheets.Add(strTableName)
                                End If
                                'header
                                With dsData.Tables(0)
                                    intCol = 0
                                    intRow = 0
                                    For Each DC In .Columns
                                        ' ExportedFileNo, ID and UploadDateTime are left out. The
                                        ' data loop repeats this exact test so that header and
                                        ' data columns stay aligned.
                                        If ((DC.ColumnName <> "ExportedFileNo") And (DC.ColumnName <> "ID") And (DC.ColumnName <> "UploadDateTime")) Then
                                            intCol += 1
                                            wsBook.Cells(1, intCol).Value = DC.ColumnName
                                        End If
                                    Next
                                    '=============================================
                                    'data
                                    For Each DR In .Rows
                                        ' Row 1 holds the headers, so data row n goes to sheet row
                                        ' n + 1.
                                        intRow += 1
                                        intCol = 0
                                        For Each DC In .Columns
                                            If ((DC.ColumnName <> "ExportedFileNo") And (DC.ColumnName <> "ID") And (DC.ColumnName <> "UploadDateTime")) Then
                                                intCol += 1
                                                ' The text format, with the value appended to an
                                                ' empty string, stores every cell as a string so
                                                ' leading zeros survive; DBNull becomes the literal
                                                ' NULL.
                                                wsBook.Cells(intRow + 1, intCol).Style.Numberformat.Format = "@"
                                                wsBook.Cells(intRow + 1, intCol).Value = "" & _
                                                IIf(IsDBNull(DR(DC.ColumnName)), "NULL", DR(DC.ColumnName))
                                            End If
                                        Next
                                    Next
                                End With
                                '=============================================
                                intNoFile += 1

                                ' Pads the number to ten digits. For intNoFile 42, Len is 2, so
                                ' eight zeros are taken, and the name ends _0000000042.xls.
                                strFileName = m_strFolderExport & "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intNoFile.ToString)) & Trim(intNoFile & "") & ".xls"
                                ' The same name without folder or extension. This is written to
                                ' ExportedFileNo and read back by the MAX query on the next run.
                                strTemp1 = "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intNoFile.ToString)) & Trim(intNoFile & "")
                                appExcel.SaveAs(New System.IO.FileInfo(strFileName))

                                ' Called after the file is saved, with both the bare name and the
                                ' full path.
                                FinalizeExport(strTemp1, strFileName)

                                '==============================================
                                'update ambil no file
                                For i2 As Integer = 0 To dsData.Tables(0).Rows.Count - 1
                                    ' Marks each exported row by its strFldNoTrans key so the IS
                                    ' NULL query skips it next time. Rows are marked only after
                                    ' the file is saved and FinalizeExport returns, so an
                                    ' exception before then leaves them pending.
                                    strSQL = " UPDATE " & strTableName & " SET " & _
                                    "ExportedFileNo = " & pc_StrToSQL(strTemp1) & _
                                    " WHERE " & strFldNoTrans & " = " & pc_StrToSQL(dsData.Tables(0).Rows(i2)(strFldNoTrans))
                                    da_ExecSQL(strSQL)
                                Next
                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....." & vbCrLf & _
                                "Create excel file : " & strTemp1
                                System.Threading.Thread.Sleep(500) '---biar kelihatan aja processnya untuk user
                                ' Processes pending window messages so the updated label is drawn
                                ' before the next step.
                                Application.DoEvents()
                                'update last export
                                strSQL = " UPDATE I_TableName SET LastExport = " & pc_StrToSQL(Format(dtNow, "yyyy-MM-dd HH:mm:ss")) & _
                                        " WHERE TableName =" & pc_StrToSQL(strTableName)
                                ' Stamps the table's LastExport with dtNow, and only after the
                                ' file is written and the rows are marked.
                                da_ExecSQL(strSQL)
                                ' True only when a file was written. Not being due, having no
                                ' changes or no rows, or any exception caught and logged below all
                                ' return False and leave LastExport unchanged.
                                blnReturn = True
                                '=============================================
                            End If
                        Catch ex As Exception
                            modLog.ErrLog(ex.Message, "ExportDataTopUp")
                        Finally
                            ' appExcel stays Nothing when no rows were found, hence the check
                            ' before Dispose.
                            If appExcel IsNot Nothing Then appExcel.Dispose()
                        End Try
                    End If
                End If
            End If
        End If
        Return blnReturn
    End Function


    ''' <summary>
    ''' Same flow as ExportDataTopUp, but rows come from M_Member filtered through its group access
    ''' rows. strTableName only drives the change check, the sheet name and the I_TableName key, and
    ''' exported rows are not marked.
    ''' </summary>
    Public Function ExportDataMember(ByVal LastExport As Date, ByVal ScheduleExport As DateTime, ByVal strKodeFileExport As String, ByVal strTableName As String, ByVal strFldNoTrans As String, ByVal strNameProcess As String, ByVal i As Integer) As Boolean
        Dim strSQL As String = ""
        Dim dtNow As DateTime = Now
        Dim blnReturn As Boolean = False
        Dim appExcel As OfficeOpenXml.ExcelPackage
        Dim wsBook As OfficeOpenXml.ExcelWorksheet
        Dim ExcelWkBk As OfficeOpenXml.ExcelWorkbook
        Dim intCol, intRow As Integer
        Dim strFileName As String
        ' Same schedule test as the top-up export: minutes since LastExport against
        ' ScheduleExport's hour and minute.
        If (DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= ScheduleExport.Hour * 60 + ScheduleExport.Minute) Then

            '-ambil tgl terakhir kali export
            strSQL = "SELECT TOP 1 CASE WHEN UpdateDate IS NULL THEN EntryDate ELSE UpdateDate END AS LastChange " & _
            " FROM " & strTableName & " ORDER BY LastChange DESC"
            ' A member's last change is UpdateDate, or EntryDate if it was never updated, taken
            ' from the newest row.
            Dim DSLast As DataSet = da_GetDS(strSQL)
            If (DSLast.Tables(0).Rows.Count > 0) Then
                If (IsDBNull(DSLast.Tables(0).Rows(0)("LastChange")) = False) Then
                    ' Goes on only if some member changed after the last export; otherwise it
                    ' returns False without querying members.
                    If (LastExport < DSLast.Tables(0).Rows(0)("LastChange")) Then
                        Try
                            '=============================================
                            'ambil data baru
                            strSQL = "SELECT DISTINCT m.* " & _
                            " FROM M_Member m " & _
                            " JOIN M_GroupMember g ON m.GroupMemberID = g.GroupMemberID " & _
                            " JOIN M_AksesGroupMember a on a.GroupMemberID = g.GroupMemberID " & _
                            " WHERE a.AccessGroupID <> 'MASTER' " & _
                            " AND CASE WHEN m.UpdateDate IS NULL THEN m.EntryDate ELSE m.UpdateDate END >= '" & LastExport.ToString("yyyy-MM-dd") & "'"
                            ' As in the change check above, a member never updated counts from its
                            ' EntryDate. Compares only the date part of LastExport, so rows updated
                            ' earlier on the same day are exported again. DISTINCT keeps a member once
                            ' when its group has several non-MASTER access rows.
                            Dim dsData As DataSet = da_GetDS(strSQL)
                            ' No matching members means no file and no LastExport update.
                            If (dsData.Tables(0).Rows.Count > 0) Then
                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."
                                '=============================================
                                'karena data ada, siap buat file excel
                                appExcel = New OfficeOpenXml.ExcelPackage
                                ExcelWkBk = appExcel.Workbook
                                If (ExcelWkBk.Worksheets.Count > 0) Then 'create sheet
                                    wsBook = ExcelWkBk.Worksheets(1)
                                Else
                                    wsBook = ExcelWkBk.Worksheets.Add(strTableName)
                                End If
                                'header
                                With dsData.Tables(0)
                                    intCol = 0
                                    intRow = 0
                                    For Each DC In .Columns
                                        ' Also leaves out StockMovementID. The data loop must
                                        ' repeat the same column test so that the columns line up.
                                        If ((DC.ColumnName <> "ExportedFileNo") And (DC.ColumnName <> "StockMovementID") And _
                                        (DC.ColumnName <> "ID") And (DC.ColumnName <> "UploadDateTime")) Then
                                            intCol += 1
                                            wsBook.Cells(1, intCol).Value = DC.ColumnName
                                        End If
                                    Next
                                    '=============================================
                                    'data
                                    For Each DR In .Rows
                                        intRow += 1
                                        intCol = 0
                                        For Each DC In .Columns
                                            If ((DC.ColumnName <> "ExportedFileNo") And (DC.ColumnName <> "StockMovementID") And _
                                            (DC.ColumnName <> "ID") And (DC.ColumnName <> "UploadDateTime")) Then
                                                intCol += 1
                                                ' Cells are stored as text with NULL for DBNull, as
                                                ' in the top-up export.
                                                wsBook.Cells(intRow + 1, intCol).Style.Numberformat.Format = "@"
                                                wsBook.Cells(intRow + 1, intCol).Value = "" & _
                                                IIf(IsDBNull(DR(DC.ColumnName)), "NULL", DR(DC.ColumnName))
                                            End If
                                        Next
                                    Next
                                End With
                                '=============================================

                                Dim strTemp As String = "ST_" & m_strBranchID & "_" & strKodeFileExport
                                ' The name has no running number, so every run for the same branch
                                ' and code writes to the same path.
                                strFileName = m_strFolderExport & strTemp & ".xls"
                                appExcel.SaveAs(New System.IO.FileInfo(strFileName))

                                ' Receives the bare name and the full path, after the save.
                                FinalizeExport(strTemp, strFileName)


                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....." & vbCrLf & _
                                "Create excel file : " & strTemp
                                System.Threading.Thread.Sleep(500) '---biar kelihatan aja processnya untuk user
                                Application.DoEvents()
                                'update last export
                                strSQL = " UPDATE I_TableName SET LastExport = " & pc_StrToSQL(Format(dtNow, "yyyy-MM-dd HH:mm:ss")) & _
                                        " WHERE TableName =" & pc_StrToSQL(strTableName)
                                ' Because rows are not marked, this timestamp is what limits the
                                ' next run's member query, through its date part.
                                da_ExecSQL(strSQL)
                                blnReturn = True
                                '=============================================
                            End If
                        Catch ex As Exception
                            ' A logged exception leaves LastExport as it was, so the next due run
                            ' selects from the same date again.
                            modLog.ErrLog(ex.Message, "ExportDataMember")
                        Finally
                            If appExcel IsNot Nothing Then appExcel.Dispose()
                        End Try
                    End If
                End If
            End If
        End If
        Return blnReturn
    End Function

End Class
