' Exports a branch's rows from a given table to an Excel file on a schedule, with one function for
' voucher data and one for attendance data. Each call first checks that the schedule interval has
' passed since the table's last export and that the table has changed since then. Only then are
' the rows read, written as text cells under a header row, saved to m_strFolderExport and handed
' to FinalizeExport. On success the table's LastExport in I_TableName is set to the time the call
' began, and the function returns True. The attendance export also numbers its files in sequence
' and stamps each exported row with the file name, so a row is picked up only once.
Imports ImExStore.modProcess
Imports ImExStore.modDataAccess
Imports System.Data.SqlClient
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Management

Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form


#Region "function export extended"

    ''' <summary>
    ''' Writes every row of the table for the current branch that has a POSNo, not only the changed
    ''' ones, so each file is a full snapshot. The file name has no sequence number, so the same
    ''' file name is written again on each export. Returns False when nothing was due, nothing
    ''' changed, no rows matched or an error was logged.
    ''' </summary>
    Public Function ExportDataVoucher(ByVal LastExport As Date, _
                                    ByVal ScheduleExport As Date, _
                                    ByVal strKodeFileExport As String, _
                                    ByVal strTableName As String, _
                                    ByVal strFldNoTrans As String, _
                                    ByVal strNameProcess As String, _
                                    ByVal i As Integer) As Boolean

        Dim strExecute As String
        Dim objRsLastUpdate As DataSet
        Dim objRs As DataSet
        Dim nowdate As Date
        Dim IsExport As Boolean

        ' Taken before any query, so rows changed while the export runs are newer than the stored
        ' LastExport and trigger the next export.
        nowdate = Now

        strExecute = ""
        IsExport = False
        ' ScheduleExport's time of day is the interval. For 01:30 that is 90 minutes, so with
        ' LastExport at 08:00 the export is due once m_dtTime reaches 09:30.
        If DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= (ScheduleExport.Hour * 60) + ScheduleExport.Minute Then

            ' Gets the latest change time in the table, using EntryDate for rows that were never
            ' updated.
            strExecute = "SELECT TOP 1 CASE WHEN UpdateDate IS NULL THEN EntryDate ELSE UpdateDate END AS LastChange " & _
                         " FROM " & strTableName & _
                         " ORDER BY LastChange DESC"

            objRsLastUpdate = da_GetDS(strExecute)
            If objRsLastUpdate.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(objRsLastUpdate.Tables(0).Rows(0).Item("LastChange")) Then

                    ' Exports only if some row changed after the last export. An empty table or a
                    ' null latest change skips the export and returns False.
                    If LastExport < objRsLastUpdate.Tables(0).Rows(0).Item("LastChange") Then

                        Dim xlPackage As ExcelPackage
                        Try

                            Dim xlWorkSheet As ExcelWorksheet
                            Dim xlWorkbook As ExcelWorkbook
                            Dim strFileName As String
                            Dim strFileNo As String
                            Dim dtTable As DataTable

                            ' Quotes in the branch ID are doubled so the value stays a single SQL
                            ' literal.
                            strExecute = "SELECT *  FROM " & strTableName & _
                                         " WHERE POSNo IS NOT NULL AND BranchId = '" & Replace(m_strBranchID, "'", "''") & "'"
                            objRs = da_GetDS(strExecute)

                            If objRs.Tables(0).Rows.Count > 0 Then

                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."

                                xlPackage = New ExcelPackage()

                                xlWorkbook = xlPackage.Workbook

                                ' A new package has no worksheets, so one named after the table is
                                ' added.
                                If xlWorkbook.Worksheets.Count > 0 Then
                                    xlWorkSheet = xlWorkbook.Worksheets(1)
                                Else
                                    xlWorkSheet = xlWorkbook.Worksheets.Add(strTableName)
                                End If


                                Dim colCount As Integer
                                Dim tableRwCount As Integer


                                dtTable = objRs.Tables(0)

                                colCount = 0
                                tableRwCount = 0

                                ' Header row 1. The set of excluded columns here must match the
                                ' one in the data loop below, or values would sit under the wrong
                                ' headers.
                                For Each col In dtTable.Columns
                                    If col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "StockMovementID" And col.ColumnName <> "ID" And col.ColumnName <> "UploadDateTime" Then
                                        colCount = colCount + 1
                                        xlWorkSheet.Cells(1, colCount).Value = col.ColumnName
                                    End If
                                Next


                                ' Data start on sheet row 2 because row 1 holds the headers.
                                ' colCount restarts for each row so each value lines up with its
                                ' header.
                                For Each row In dtTable.Rows
                                    tableRwCount = tableRwCount + 1
                                    colCount = 0

                                    For Each col In dtTable.Columns
                                        If col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "StockMovementID" And col.ColumnName <> "ID" And col.ColumnName <> "UploadDateTime" Then
                                            colCount = colCount + 1 'tambah column
                                            ' Text format keeps values such as leading-zero codes
                                            ' as written. A database null is written as the text
                                            ' NULL, not as an empty cell.
                                            xlWorkSheet.Cells(tableRwCount + 1, colCount).Style.Numberformat.Format = "@"
                                            xlWorkSheet.Cells(tableRwCount + 1, colCount).Value = "" & IIf(IsDBNull(row(col.ColumnName)), "NULL", row(col.ColumnName))
                                        End If
                                    Next

                                Next

                                ' For branch B01 and code VCH this gives ST_B01_VCH.xls in
                                ' m_strFolderExport. strFileNo is the same name without the
                                ' extension.
                                strFileName = m_strFolderExport & "ST_" & m_strBranchID & "_" & strKodeFileExport & ".xls"
                                strFileNo = "ST_" & m_strBranchID & "_" & strKodeFileExport
                                xlPackage.SaveAs(New FileInfo(strFileName))

                                'call proc finalize
                                FinalizeExport(strFileNo, strFileName)


                                ' The pause and DoEvents let the label repaint before the next
                                ' step.
                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " .....ok" & vbNewLine & _
                                                  "Create excel file : " & strFileNo
                                Threading.Thread.Sleep(500)
                                Application.DoEvents()


                                'update last export
                                strExecute = " UPDATE I_TableName" & _
                                             " SET LastExport = " & pc_StrToSQL(Format(nowdate, "yyyy-MM-dd HH:mm:ss")) & _
                                             " WHERE TableName =" & pc_StrToSQL(strTableName)
                                ' Runs only after the file is saved and finalized, so a failure
                                ' before this point leaves the export due on a later run.
                                da_ExecSQL(strExecute)

                                ' Any exception above is logged and the method returns False.
                                ' LastExport is then left as it was, so the export is tried again
                                ' on a later run.
                                IsExport = True

                            End If

                        Catch ex As Exception
                            modLog.ErrLog(ex.Message, "ExportDataVoucher")
                        Finally
                            ' xlPackage stays Nothing when no rows were found, so it is disposed
                            ' only if it was created.
                            If xlPackage IsNot Nothing Then xlPackage.Dispose()
                        End Try

                    End If
                End If
            End If
        End If
        Return IsExport
    End Function

    ''' <summary>
    ''' Exports only the branch's rows not yet stamped with an ExportedFileNo. Each file gets the
    ''' next number in a ten-digit sequence kept per branch in that column. After saving, each
    ''' exported row is stamped with the file name, keyed on the strFldNoTrans column. The change
    ''' check uses the latest AttendanceDateTime, not an update time.
    ''' </summary>
    Public Function ExportDataAttendance(ByVal LastExport As Date, _
                               ByVal ScheduleExport As Date, _
                               ByVal strKodeFileExport As String, _
                               ByVal strTableName As String, _
                               ByVal strFldNoTrans As String, _
                               ByVal strNameProcess As String, _
                               ByVal i As Integer) As Boolean

        Dim strExecute As String
        Dim objRsLastUpdate As DataSet
        Dim objRs As DataSet
        Dim nowdate As Date
        Dim IsExport As Boolean
        Dim exportedFileNo As Integer

        nowdate = Now

        strExecute = ""
        IsExport = False
        ' Same schedule gate as in ExportDataVoucher.
        If DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= (ScheduleExport.Hour * 60) + ScheduleExport.Minute Then

            strExecute = "SELECT TOP 1 AttendanceDateTime AS LastChange " & _
                         " FROM " & strTableName & _
                         " ORDER BY LastChange DESC"

            objRsLastUpdate = da_GetDS(strExecute)
            If objRsLastUpdate.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(objRsLastUpdate.Tables(0).Rows(0).Item("LastChange")) Then

                    If LastExport < objRsLastUpdate.Tables(0).Rows(0).Item("LastChange") Then

                        Dim xlPackage As ExcelPackage
                        Try

                            Dim xlWorkSheet As ExcelWorksheet
                            Dim xlWorkbook As ExcelWorkbook
                            Dim strFileName As String
                            Dim strFileNo As String
                            Dim dtTable As DataTable
                            Dim dsAtt As DataSet

                            ' Only rows without a file number are read, so rows stamped by an
                            ' earlier export are skipped.
                            strExecute = "SELECT *  FROM " & strTableName & " WHERE BranchId = '" & Replace(m_strBranchID, "'", "''") & "' AND (ExportedFileNo IS NULL)"
                            objRs = da_GetDS(strExecute)

                            'Cari Urutan terakhir
                            strExecute = "SELECT TOP 1 MAX(RIGHT(RTRIM(a.ExportedFileNo), 10)) AS ExportedFileNo " & _
                                         "FROM " & strTableName & " a " & _
                                         "WHERE a.BranchID = " & pc_StrToSQL(Trim(m_strBranchID))

                            ' The query takes the largest of the last ten characters of the
                            ' branch's stored file names. Because the numbers are zero-padded to
                            ' ten digits, the text maximum is also the numeric maximum.
                            dsAtt = da_GetDS(strExecute)

                            If dsAtt.Tables(0).Rows.Count > 0 Then
                                ' With no earlier file the value is null, IsNumeric fails and the
                                ' counter stays 0, so the first file gets number 1.
                                If IsNumeric(dsAtt.Tables(0).Rows(0).Item("ExportedFileNo")) Then
                                    exportedFileNo = CInt(CDbl(dsAtt.Tables(0).Rows(0).Item("ExportedFileNo")))
                                End If
                            End If


                            If objRs.Tables(0).Rows.Count > 0 Then

                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."

                                xlPackage = New ExcelPackage()

                                xlWorkbook = xlPackage.Workbook

                                If xlWorkbook.Worksheets.Count > 0 Then
                                    xlWorkSheet = xlWorkbook.Worksheets(1)
                                Else
                                    xlWorkSheet = xlWorkbook.Worksheets.Add(strTableName)
                                End If


                                Dim colCount As Integer
                                Dim tableRwCount As Integer


                                dtTable = objRs.Tables(0)

                                colCount = 0
                                tableRwCount = 0

                                For Each col In dtTable.Columns
                                    If col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "ID" And col.ColumnName <> "UploadDateTime" Then
                                        colCount = colCount + 1
                                        xlWorkSheet.Cells(1, colCount).Value = col.ColumnName
                                    End If
                                Next

                                For Each row In dtTable.Rows
                                    tableRwCount = tableRwCount + 1
                                    colCount = 0

                                    For Each col In dtTable.Columns

                                        If col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "ID" And col.ColumnName <> "UploadDateTime" Then

                                            colCount = colCount + 1 'tambah column

                                            xlWorkSheet.Cells(tableRwCount + 1, colCount).Style.Numberformat.Format = "@"
                                            xlWorkSheet.Cells(tableRwCount + 1, colCount).Value = "" & IIf(IsDBNull(row(col.ColumnName)), "NULL", row(col.ColumnName))

                                        End If
                                    Next

                                Next

                                ' Incremented only when rows exist, so a run with nothing to
                                ' export uses up no number.
                                exportedFileNo = exportedFileNo + 1

                                ' Pads the number to ten digits. A previous maximum of 41 becomes
                                ' 42, and Left takes 10 - 2 = 8 zeros, giving
                                ' ST_B01_ATT_0000000042.xls.
                                strFileName = m_strFolderExport & "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Microsoft.VisualBasic.Left("0000000000", 10 - Len(exportedFileNo.ToString())) & Trim(exportedFileNo & "") & ".xls"
                                strFileNo = "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Microsoft.VisualBasic.Left("0000000000", 10 - Len(exportedFileNo.ToString())) & Trim(exportedFileNo & "")

                                xlPackage.SaveAs(New FileInfo(strFileName))

                                'call proc finalize
                                FinalizeExport(strFileNo, strFileName)

                                Dim d As Integer

                                ' Rows are stamped after the file is saved and finalized. If this
                                ' fails part way, the unstamped rows stay eligible and go into a
                                ' later file. Keys come from the rows read above, so rows inserted
                                ' since then are not stamped.
                                For d = 0 To objRs.Tables(0).Rows.Count - 1
                                    strExecute = " UPDATE " & strTableName & " SET ExportedFileNo = " & pc_StrToSQL(strFileNo) & " WHERE " & strFldNoTrans & " = " & pc_StrToSQL(objRs.Tables(0).Rows(d)(strFldNoTrans))
                                    da_ExecSQL(strExecute)
                                Next


                                lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " .....ok" & vbNewLine & _
                                                  "Create excel file : " & strFileNo
                                Threading.Thread.Sleep(500)
                                Application.DoEvents()


                                'update last export
                                strExecute = " UPDATE I_TableName" & _
                                             " SET LastExport = " & pc_StrToSQL(Format(nowdate, "yyyy-MM-dd HH:mm:ss")) & _
                                             " WHERE TableName =" & pc_StrToSQL(strTableName)
                                ' Set after the rows are stamped, to the time the call began.
                                da_ExecSQL(strExecute)

                                IsExport = True

                            End If
                        Catch ex As Exception
                            modLog.ErrLog(ex.Message, "ExportDataAttendance")
                        Finally
                            ' xlPackage stays Nothing when no unexported rows were found, so it is
                            ' disposed only if it was created.
                            If xlPackage IsNot Nothing Then xlPackage.Dispose()
                        End Try

                    End If
                End If
            End If
        End If
        ' True only when a file was written and every update after it ran without error.
        Return IsExport
    End Function

#End Region


End Class
