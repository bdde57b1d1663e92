Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports OfficeOpenXml
Imports OfficeOpenXml.Table
Imports System.IO

Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds two statements from the first worksheet: each data row becomes a SELECT of literals,
    ''' and these are chained with UNION ALL. Rows whose key is new are inserted, then rows that
    ''' already exist are updated. The import file is deleted only when both statements succeed. Any
    ''' exception is logged and the last value of blnOK is returned.
    ''' </summary>
    Public Function ImportDataTransfer(FileName As String, DBTableName As String, DBFldNoTrans As String) As Boolean
        Dim ColNo As Integer = 1
        Dim nColumns As Double
        Dim RowNo As Integer = 2
        Dim strInsertFields As String = ""
        Dim strSelectFields As String = ""
        Dim strUpdateFields As String = ""
        nColumns = 0.0
        Dim strSQL As String = ""
        Dim strSQL_Values As String = ""
        Dim blnOK As Boolean = False
        Dim blnTrrImport As Boolean
        ' Only files whose name contains _TRR_ may overwrite TransTerimaDate. In other files that
        ' column is inserted but never updated.
        blnTrrImport = FileName.Contains("_TRR_")
        Try
            Using pxlPackage As New ExcelPackage(New System.IO.FileInfo(m_strFolderImport & Trim(FileName)))
            If Not IsNothing(pxlPackage) Then
                Dim wkBook As ExcelWorkbook = pxlPackage.Workbook
                Dim wkSheet As ExcelWorksheet = wkBook.Worksheets(1)
                ' Header cells are read left to right up to the first blank one. A blank header in
                ' the middle hides every column after it.
                While Trim(wkSheet.Cells(1, ColNo).Value) <> ""
                    strInsertFields = strInsertFields & IIf(strInsertFields = "", " ", ", ") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    strSelectFields = strSelectFields & IIf(strSelectFields = "", " a.", ", a.") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    ' The update list leaves out the key column, ReceiveBy, and TransTerimaDate
                    ' (unless this is a TRR file). Example: headers TransNo, TransTerimaDate and
                    ' Qty with key TransNo in a non-TRR file give " [Qty]=b.[Qty]".
                    If Trim(wkSheet.Cells(1, ColNo).Value) <> DBFldNoTrans And _
                         (Trim(wkSheet.Cells(1, ColNo).Value) <> "TransTerimaDate" Or blnTrrImport) And _
                         Trim(wkSheet.Cells(1, ColNo).Value) <> "ReceiveBy" Then
                        strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value)) & "=b." & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    End If
                    ColNo += 1
                    nColumns = nColumns + 1
                End While

                strSQL = "INSERT INTO " & DBTableName & " (" & strInsertFields & ")  SELECT " & strSelectFields & " FROM ("
                ColNo = 1
                ' Data starts on row 2 and stops at the first row whose column A is blank. Cells
                ' past nColumns are ignored.
                While Trim(wkSheet.Cells(RowNo, 1).Value) <> ""
                    If RowNo > 2 Then strSQL_Values = strSQL_Values & " UNION ALL " & vbCrLf
                    strSQL_Values = strSQL_Values & " SELECT "
                    For i As Integer = 1 To nColumns
                        ' Cell text NULL becomes a SQL NULL; any other value goes through
                        ' pc_StrToSQL. Each value takes its header as its alias, so derived table
                        ' a has the same column names as the insert list.
                        strSQL_Values = strSQL_Values & IIf(Trim(wkSheet.Cells(RowNo, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(wkSheet.Cells(RowNo, i).Value))) & " AS " & QuoteSqlName(Trim(wkSheet.Cells(1, i).Value)) & IIf(i = nColumns, "", ", ")
                    Next i
                    RowNo = RowNo + 1
                End While

                ' This tail is kept inside strSQL_Values so the UPDATE below can reuse the same
                ' derived table and join. Unlike the header names, DBFldNoTrans is used here
                ' unbracketed.
                strSQL_Values = strSQL_Values & ") a LEFT JOIN " & DBTableName & " b ON a." & DBFldNoTrans & " = b. " & DBFldNoTrans
                ' Only rows whose key finds no match, or matches an empty key, are inserted.
                strSQL = strSQL & strSQL_Values & " WHERE COALESCE(b." & DBFldNoTrans & ",'') = ''"

                blnOK = da_ExecSQL(strSQL)
                If blnOK Then
                    ' Runs after the insert, so every key in the file now matches and rows
                    ' inserted a moment ago are rewritten with the same values. The outer WHERE on
                    ' b acts as an inner join. Only rows whose TransTerimaDate is still NULL are
                    ' changed.
                    strSQL = "UPDATE " & DBTableName & " SET " & strUpdateFields & _
                        " FROM " & DBTableName & " a LEFT JOIN (SELECT a.* FROM (" & _
                        strSQL_Values & " WHERE COALESCE(b." & _
                         DBFldNoTrans & ",'') <> '') b ON a." & _
                         DBFldNoTrans & " = b." & DBFldNoTrans & _
                         " WHERE a.TransTerimaDate IS NULL AND COALESCE(b." & DBFldNoTrans & ",'') <> ''"
                    blnOK = da_ExecSQL(strSQL)
                End If

                ' A file whose insert or update failed stays in the import folder and is read
                ' again on the next call.
                If blnOK Then My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(FileName))
            End If
            End Using
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "ImportDataTransfer")
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' The same process for detail rows. Matching uses the pair TransNo and ItemId, whatever
    ''' DBFldNoTrans is. DBFldNoTrans only detects a missing match and is left out of the update
    ''' list.
    ''' </summary>
    Public Function ImportDataTransferDetail(FileName As String, DBTableName As String, DBFldNoTrans As String) As Boolean
        Dim ColNo As Integer = 1
        Dim nColumns As Double
        Dim RowNo As Integer = 2
        Dim strInsertFields As String = ""
        Dim strSelectFields As String = ""
        Dim strUpdateFields As String = ""
        nColumns = 0.0
        Dim strSQL As String = ""
        Dim strSQL_Values As String = ""
        Dim blnOK As Boolean = False
        Try
            Using pxlPackage As New ExcelPackage(New System.IO.FileInfo(m_strFolderImport & Trim(FileName)))
            If Not IsNothing(pxlPackage) Then
                Dim wkBook As ExcelWorkbook = pxlPackage.Workbook
                Dim wkSheet As ExcelWorksheet = wkBook.Worksheets(1)
                While Trim(wkSheet.Cells(1, ColNo).Value) <> ""
                    strInsertFields = strInsertFields & IIf(strInsertFields = "", " ", ", ") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    strSelectFields = strSelectFields & IIf(strSelectFields = "", " a.", ", a.") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    If Trim(wkSheet.Cells(1, ColNo).Value) <> DBFldNoTrans Then
                        strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value)) & "=b." & QuoteSqlName(Trim(wkSheet.Cells(1, ColNo).Value))
                    End If
                    ColNo += 1
                    nColumns = nColumns + 1
                End While

                While Trim(wkSheet.Cells(RowNo, 1).Value) <> ""
                    If RowNo > 2 Then strSQL_Values = strSQL_Values & " UNION ALL " & vbCrLf
                    strSQL_Values = strSQL_Values & " SELECT "
                    For i As Integer = 1 To nColumns
                        strSQL_Values = strSQL_Values & IIf(Trim(wkSheet.Cells(RowNo, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(wkSheet.Cells(RowNo, i).Value))) & " AS " & QuoteSqlName(Trim(wkSheet.Cells(1, i).Value)) & IIf(i = nColumns, "", ", ")
                    Next i
                    RowNo = RowNo + 1
                End While

                ' Inserts only those TransNo/ItemId pairs that are not yet in the table.
                strSQL = "INSERT INTO " & DBTableName & " (" & strInsertFields & ")  SELECT " & strSelectFields & " FROM ( " & strSQL_Values & " ) a LEFT JOIN " & DBTableName & " b ON a.TransNo = b.TransNo AND a.ItemId = b.ItemId " & _
                    " WHERE COALESCE(b." & DBFldNoTrans & ",'') = ''"
                blnOK = da_ExecSQL(strSQL)
                If blnOK Then
                    ' An inner join with no date filter, so every matching row is overwritten,
                    ' including rows just inserted.
                    strSQL = "UPDATE " & DBTableName & " SET " & strUpdateFields & _
                        " FROM " & DBTableName & " a JOIN ( " & strSQL_Values & " ) b ON a.TransNo = b.TransNo AND a.ItemId = b.ItemId "
                    blnOK = da_ExecSQL(strSQL)
                End If

                If blnOK Then My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(FileName))
            End If
            End Using
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "ImportDataTransferDetail")
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket, so "Qty]x" becomes "[Qty]]x]".
    ''' Header text then cannot end the bracketed name early.
    ''' </summary>
    Private Shared Function QuoteSqlName(name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

End Class
