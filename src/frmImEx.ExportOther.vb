' Exports a table's not-yet-exported rows to an Excel file through EPPlus, numbers the file from
' the highest sequence already stored in ExportedFileNo, and passes it to FinalizeExport. It then
' writes the file name back to each exported row and stamps LastExport for the table in
' I_TableName. ExportDataOther2 takes every row whose ExportedFileNo is null. ExportDataOther only
' takes rows whose transaction has an R_StockMovement entry since the last export. Both run only
' when the schedule interval has elapsed, and both rely on m_dtTime, m_strFolderExport,
' m_strBranchID and lblLoading.
Imports System.IO
Imports System.Math
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Table

Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

#Region "Other"

    ''' <summary>
    ''' Only the hour and minute of ScheduleExport are used, as an interval length. i is a
    ''' zero-based position that the progress label shows as i + 1. The result is True only when a
    ''' file was saved and the rows were marked.
    ''' </summary>
    Public Function ExportDataOther2(ByVal LastExport As Date, ByVal ScheduleExport As Date, ByVal strKodeFileExport As String, ByVal strTableName As String, ByVal strFldNoTrans As String, ByVal strNameProcess As String, ByVal i As Integer) As Boolean

        'Local Variable
        Dim intLastFile As Integer
        Dim dsData, dsTemp As DataSet
        Dim xlPackage As ExcelPackage
        Dim xlWorksheet As ExcelWorksheet
        Dim xlWorkbook As ExcelWorkbook
        Dim dt As DataTable
        Dim intCol As Integer
        Dim intRow As Integer
        Dim strFileName As String
        Dim strFileNameRev As String

        Dim strSQL As String = ""
        Dim dtNow As DateTime = Now
        Dim blnOK As Boolean = False


        ' DateDiff counts minute boundaries from LastExport to m_dtTime. With a schedule of 01:30,
        ' the interval is 90 minutes, so a LastExport of 10:00 means nothing runs until m_dtTime
        ' reaches 11:30.
        If DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= (ScheduleExport.Hour * 60 + ScheduleExport.Minute) Then

            Try

                intLastFile = 0

                strSQL = "SELECT *  FROM " & strTableName & " a " & _
                         " WHERE (a.ExportedFileNo IS NULL)"

                dsData = da_GetDS(strSQL)

                ' Sequences are zero-padded to ten characters, so the string MAX of the right ten
                ' characters equals the numeric maximum. When every ExportedFileNo is null, MAX
                ' returns NULL, IsNumeric fails, and intLastFile stays 0, so the first file gets
                ' 1.
                strSQL = "SELECT TOP 1 MAX(RIGHT(RTRIM(ExportedFileNo), 10)) AS ExportedFileNo FROM " & strTableName & " ORDER BY ExportedFileNo DESC "
                dsTemp = da_GetDS(strSQL)
                If dsTemp.Tables(0).Rows.Count > 0 Then
                    If IsNumeric(dsTemp.Tables(0).Rows(0)("ExportedFileNo")) Then
                        intLastFile = dsTemp.Tables(0).Rows(0)("ExportedFileNo")
                    End If
                End If

                If dsData.Tables(0).Rows.Count > 0 Then

                    lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."

                    xlPackage = New ExcelPackage
                    xlWorkbook = xlPackage.Workbook

                    ' A freshly created package has no worksheets, so the Add branch runs and
                    ' names the sheet after the table.
                    If xlWorkbook.Worksheets.Count > 0 Then
                        xlWorksheet = xlWorkbook.Worksheets.Item(1)
                    Else
                        xlWorksheet = xlWorkbook.Worksheets.Add(strTableName)
                    End If

                    dt = dsData.Tables(0)
                    intCol = 0
                    intRow = 0

                    'Membuat Header
                    For Each header In dt.Columns
                        ' The same three columns are skipped here and in the row loop below, which
                        ' keeps each data cell under its header; changing one list without the
                        ' other shifts the columns.
                        If header.ColumnName <> "ID" And header.ColumnName <> "ExportedFileNo" And header.ColumnName <> "UploadDateTime" Then
                            intCol = intCol + 1
                            xlWorksheet.Cells(1, intCol).Value = header.ColumnName
                        End If
                    Next

                    '------Main Query---------------
                    For Each row In dt.Rows
                        ' Row 1 holds the headers, so data row n is written to sheet row n + 1.
                        intRow = intRow + 1
                        intCol = 0
                        For Each col In dt.Columns

                            If col.ColumnName <> "ID" And col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "UploadDateTime" Then

                                intCol = intCol + 1
                                ' The text format, together with the "" & concatenation below,
                                ' stores every value as a string, so leading zeros survive. A
                                ' database null becomes the literal text NULL rather than an empty
                                ' cell.
                                xlWorksheet.Cells(intRow + 1, intCol).Style.Numberformat.Format = "@"

                                xlWorksheet.Cells(intRow + 1, intCol).Value = "" & _
                                                                         IIf(IsDBNull(row(col.ColumnName)) = True, _
                                                                            "NULL", _
                                                                             row(col.ColumnName))


                            End If

                        Next
                    Next


                    ' Worked example: a last stored sequence of 0000000041 gives 42, padding adds
                    ' 10 - 2 = 8 zeros, and the name becomes ST_<branch>_<code>_0000000042.
                    ' strFileNameRev adds the export folder and extension for saving, while the
                    ' bare strFileName is what gets stored in ExportedFileNo.
                    intLastFile = intLastFile + 1
                    strFileNameRev = m_strFolderExport & "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intLastFile.ToString)) & Trim(intLastFile & "") & ".xls"
                    strFileName = "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intLastFile.ToString)) & Trim(intLastFile & "")
                    xlPackage.SaveAs(New System.IO.FileInfo(strFileNameRev))

                    Call FinalizeExport(strFileName, strFileNameRev)

                    ' Rows are marked only after the file is saved and finalized. If an exception
                    ' stops the method before or during this loop, the rows not yet updated keep a
                    ' null ExportedFileNo and are selected again on the next due run.
                    For intRow = 0 To dsData.Tables(0).Rows.Count - 1
                        strSQL = " UPDATE " & strTableName & _
                                 " SET ExportedFileNo = " & pc_StrToSQL(strFileName) & _
                                 " WHERE " & strFldNoTrans & " = " & pc_StrToSQL(dsData.Tables(0).Rows(intRow).Item(strFldNoTrans))
                        da_ExecSQL(strSQL)
                    Next

                    lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....." & vbCrLf & "Create excel file : " & strFileName
                    ' The pause and DoEvents let the label repaint, because this work runs on the
                    ' form's thread.
                    Threading.Thread.Sleep(500)
                    Application.DoEvents()

                    ' LastExport is set to dtNow, which is captured when the method starts, not
                    ' when it finishes. It is only updated when rows were exported, so an empty
                    ' run leaves the export due again on the next call.
                    strSQL = " UPDATE I_TableName SET LastExport = " & pc_StrToSQL(Format(dtNow, "yyyy-MM-dd HH:mm:ss")) & _
                             " WHERE TableName = " & pc_StrToSQL(strTableName)
                    da_ExecSQL(strSQL)

                    blnOK = True

                End If


            Catch ex As Exception
                modLog.ErrLog(ex.Message, "ExportDataOther2")
            Finally
                ' xlPackage is only assigned when there are rows, so on an empty or early-failing
                ' run nothing is disposed here.
                If xlPackage IsNot Nothing Then xlPackage.Dispose()
            End Try
        End If

        ' False when the export is not yet due, when there are no rows, or when any step throws (logged).
        Return blnOK
    End Function

    ''' <summary>
    ''' This follows the same flow as ExportDataOther2, but limits the rows to transactions with
    ''' stock movements in a time window, and also leaves StockMovementID out of the sheet.
    ''' </summary>
    Public Function ExportDataOther(ByVal LastExport As Date, ByVal ScheduleExport As Date, ByVal strKodeFileExport As String, ByVal strTableName As String, ByVal strFldNoTrans As String, ByVal strNameProcess As String, ByVal i As Integer) As Boolean

        'Local Variable
        Dim intLastFile As Integer
        Dim dsData, dsTemp As DataSet
        Dim xlPackage As ExcelPackage
        Dim xlWorksheet As ExcelWorksheet
        Dim xlWorkbook As ExcelWorkbook
        Dim dt As DataTable
        Dim intCol As Integer
        Dim intRow As Integer
        Dim strFileName As String
        Dim strFileNameRev As String

        Dim dtmInterval As Date
        Dim strSQL As String = ""
        Dim dtNow As DateTime = Now
        Dim blnOK As Boolean = False


        If DateDiff(DateInterval.Minute, LastExport, m_dtTime) >= (ScheduleExport.Hour * 60 + ScheduleExport.Minute) Then

            ' Because BETWEEN includes both ends, the window starts one second after the previous
            ' export instant, so movements stamped at that instant are not picked up again. A
            ' LastExport at or before 1900-01-01 opens the window to all history.
            If LastExport > "1900-01-01 00:00:00" Then
                dtmInterval = DateAdd(DateInterval.Second, 1, LastExport)
            Else : dtmInterval = "1900-01-01 00:00:00"
            End If

            Try

                intLastFile = 0

                ' A row qualifies when its transaction number has at least one R_StockMovement
                ' with a TransactionDateTime from dtmInterval to dtNow and the row is not yet
                ' exported. For example, a LastExport of 08:00:00 and a dtNow of 09:00:00 give a
                ' window of 08:00:01 to 09:00:00. Ordering by transaction number fixes the order
                ' of rows in the sheet.
                strSQL = "SELECT *  FROM " & strTableName & " a " & _
                         " WHERE a." & strFldNoTrans & " IN ( SELECT DISTINCT b.TransactionNo FROM R_StockMovement b " & _
                         " WHERE a." & strFldNoTrans & " = b.TransactionNo " & _
                         " AND b.TransactionDateTime BETWEEN '" & Format(dtmInterval, "yyyy-MM-dd HH:mm:ss") & "' AND '" & Format(dtNow, "yyyy-MM-dd HH:mm:ss") & "' )" & _
                         " AND (a.ExportedFileNo IS NULL)" & _
                         " ORDER BY a." & strFldNoTrans

                dsData = da_GetDS(strSQL)

                strSQL = "SELECT TOP 1 MAX(RIGHT(RTRIM(ExportedFileNo), 10)) AS ExportedFileNo FROM " & strTableName & " ORDER BY ExportedFileNo DESC "
                dsTemp = da_GetDS(strSQL)
                If dsTemp.Tables(0).Rows.Count > 0 Then
                    If IsNumeric(dsTemp.Tables(0).Rows(0)("ExportedFileNo")) Then
                        intLastFile = dsTemp.Tables(0).Rows(0)("ExportedFileNo")
                    End If
                End If

                If dsData.Tables(0).Rows.Count > 0 Then

                    lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....."

                    xlPackage = New ExcelPackage
                    xlWorkbook = xlPackage.Workbook

                    If xlWorkbook.Worksheets.Count > 0 Then
                        xlWorksheet = xlWorkbook.Worksheets.Item(1)
                    Else
                        xlWorksheet = xlWorkbook.Worksheets.Add(strTableName)
                    End If

                    dt = dsData.Tables(0)
                    intCol = 0
                    intRow = 0

                    'Membuat Header
                    For Each header In dt.Columns
                        ' StockMovementID is excluded here as well as in the row loop, so headers
                        ' and data stay aligned.
                        If header.ColumnName <> "ExportedFileNo" And header.ColumnName <> "StockMovementID" And header.ColumnName <> "ID" And header.ColumnName <> "UploadDateTime" Then
                            intCol = intCol + 1
                            xlWorksheet.Cells(1, intCol).Value = header.ColumnName
                        End If
                    Next

                    '------Main Query---------------
                    For Each row In dt.Rows
                        intRow = intRow + 1
                        intCol = 0
                        For Each col In dt.Columns

                            If col.ColumnName <> "ExportedFileNo" And col.ColumnName <> "StockMovementID" And col.ColumnName <> "ID" And col.ColumnName <> "UploadDateTime" Then

                                intCol = intCol + 1
                                xlWorksheet.Cells(intRow + 1, intCol).Style.Numberformat.Format = "@"

                                xlWorksheet.Cells(intRow + 1, intCol).Value = "" & _
                                                                         IIf(IsDBNull(row(col.ColumnName)) = True, _
                                                                            "NULL", _
                                                                             row(col.ColumnName))


                            End If

                        Next
                    Next


                    intLastFile = intLastFile + 1
                    strFileNameRev = m_strFolderExport & "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intLastFile.ToString)) & Trim(intLastFile & "") & ".xls"
                    strFileName = "ST_" & m_strBranchID & "_" & strKodeFileExport & "_" & Strings.Left("0000000000", 10 - Len(intLastFile.ToString)) & Trim(intLastFile & "")
                    xlPackage.SaveAs(New System.IO.FileInfo(strFileNameRev))

                    Call FinalizeExport(strFileName, strFileNameRev)

                    For intRow = 0 To dsData.Tables(0).Rows.Count - 1
                        strSQL = " UPDATE " & strTableName & _
                                 " SET ExportedFileNo = " & pc_StrToSQL(strFileName) & _
                                 " WHERE " & strFldNoTrans & " = " & pc_StrToSQL(dsData.Tables(0).Rows(intRow).Item(strFldNoTrans))
                        da_ExecSQL(strSQL)
                    Next

                    lblLoading.Text = i + 1 & ". Process Export " & strNameProcess & " ....." & vbCrLf & "Create excel file : " & strFileName
                    Threading.Thread.Sleep(500)
                    Application.DoEvents()

                    ' dtNow was also the window's upper bound, so the next run's window starts one
                    ' second after the end of this one, with no gap or overlap.
                    strSQL = " UPDATE I_TableName SET LastExport = " & pc_StrToSQL(Format(dtNow, "yyyy-MM-dd HH:mm:ss")) & _
                     " WHERE TableName =" & pc_StrToSQL(strTableName)

                    da_ExecSQL(strSQL)

                    blnOK = True

                End If


            Catch ex As Exception
                modLog.ErrLog(ex.Message, "ExportDataOther")
            Finally
                If xlPackage IsNot Nothing Then xlPackage.Dispose()
            End Try
        End If

        Return blnOK

    End Function

#End Region

End Class
