' Imports spreadsheet files dropped into the import folder into the database tables they are
' mapped to. ImportData first unpacks any archives in that folder. It then lists the workbook
' files and looks up each file's table code in I_ExpHOTableName to find the target table, key
' column, priority and export type. It processes the files in ascending priority. For each file,
' the header row of the first worksheet gives the column names, and each later row becomes a
' literal SELECT joined by UNION ALL, which is inserted, and for some tables also used to update
' existing rows, through da_ExecSQL. A file is deleted only after its statements report success,
' and QuoteColumnName brackets every header name that goes into a column list.
Imports System.Data.SqlClient
Imports System.IO
Imports Newtonsoft.Json
Imports System.IO.Ports
Imports System.ServiceModel

Imports System.Threading
Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import on the calling thread and updates PBLoading and lblLoading as it goes.
    ''' LoadData is called once before the work starts and once after it finishes.
    ''' </summary>
    Public Sub ImportData()
        NotifyIcon1.ShowBalloonTip(1000, "Import Data .....", "Time to Import data", ToolTipIcon.Info)

        LoadData()
        Dim b_Ok As Boolean
        ' n_Loop counts the header columns found in the current sheet and is reset for each file.
        Dim n_Loop As Double
        Dim ds_tmp, ds As DataSet

        Dim CultureAtStartOfImport As System.Globalization.CultureInfo
        CultureAtStartOfImport = Thread.CurrentThread.CurrentCulture
        ' The thread culture is set to en-US for the whole import and put back at the end. This
        ' makes the conversions between strings and numbers inside the loop follow one fixed set
        ' of rules whatever the machine's regional settings are.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        Dim n As Integer
        Dim strSQL, strInsertFields, strSelectFields, strUpdateFields, strTmp As String
        strSQL = ""
        strTmp = ""
        n_Loop = 0
        n = 0

        b_Ok = False

        ' ds_tmp holds one row per importable file, recording where it came from, which table it
        ' feeds and how. Priority is typed Integer so that the DataView sort further down orders
        ' numerically rather than as text.
        ds_tmp = New DataSet
        ds_tmp.Tables.Add(0)
        ds_tmp.Tables(0).Columns.Add("BranchID")
        ds_tmp.Tables(0).Columns.Add("Tablename")
        ds_tmp.Tables(0).Columns.Add("FileName")
        ds_tmp.Tables(0).Columns.Add("Priority", GetType(Integer))
        ds_tmp.Tables(0).Columns.Add("DBTableName")
        ds_tmp.Tables(0).Columns.Add("DBFldNoTrans")
        ds_tmp.Tables(0).Columns.Add("Name")
        ds_tmp.Tables(0).Columns.Add("TypeExport")
        Try
            ' First pass: each name containing ".7z" anywhere is passed to 7za.exe from the
            ' application's base folder with the arguments "-y e" and the archive path. The import
            ' folder is the working directory, so the unpacked files land beside the archive.
            For Each sArchiveFile As String In Directory.GetFiles(m_strFolderImport)
                If sArchiveFile.Contains(".7z") Then
                    Dim startInfo As New ProcessStartInfo()
                    Dim proc As New Process()
                    With startInfo
                        .UseShellExecute = True
                        .FileName = AppDomain.CurrentDomain.BaseDirectory & "7za.exe"
                        .Arguments = " -y e """ & sArchiveFile & """"
                        .WindowStyle = ProcessWindowStyle.Hidden
                        .WorkingDirectory = m_strFolderImport
                    End With
                    proc = Process.Start(startInfo)
                    ' WaitForExit makes each extraction finish before its archive is deleted and
                    ' before the second pass lists the folder. The archive is deleted whatever
                    ' exit code the process returned.
                    proc.WaitForExit()

                    If File.Exists(sArchiveFile) Then
                        My.Computer.FileSystem.DeleteFile(sArchiveFile)
                    End If
                End If
            Next

            ' The second pass takes a fresh folder listing, so files just unpacked from archives
            ' are imported in this same run.
            For Each sFile As String In Directory.GetFiles(m_strFolderImport)
                ' Names containing "~$" are Excel lock files and are skipped, as are names with no
                ' "_", which name no table. The ".xls" test also matches ".xlsx".
                If sFile.Contains(".xls") And Not sFile.Contains("~$") And Path.GetFileName(sFile).Contains("_") Then
                    ' A blank row is added first and then filled through Rows.Count - 1, which is
                    ' always the row just added.
                    ds_tmp.Tables(0).Rows.Add()
                    sFile = sFile.Replace(m_strFolderImport, "")
                    ' GetFiles returns full paths, and removing the folder prefix leaves the bare
                    ' name. With branch "001", "X_001_ITEM.xls" gives BranchID "001" and table
                    ' code "ITEM". "X_ITEM.xls" gives table code "ITEM" under this store's branch.
                    If sFile.ToString.Trim.Split("_"c)(1) <> m_strBranchID Then
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("BranchID") = m_strBranchID
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("TableName") = sFile.ToString.Trim.Split("_"c)(1).Replace(".xlsx", "").Replace(".xls", "")
                    Else
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("BranchID") = sFile.ToString.Trim.Split("_"c)(1)
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("TableName") = sFile.ToString.Trim.Split("_"c)(2).Replace(".xlsx", "").Replace(".xls", "")
                    End If
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("FileName") = sFile
                    ' -99 marks a file whose table code has no entry in I_ExpHOTableName. If the
                    ' lookup below finds one, the real priority, target table, key column, display
                    ' name and export type replace these defaults. Otherwise the file is skipped
                    ' later and stays in the folder.
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("Priority") = -99
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("DBTableName") = ""
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("DBFldNoTrans") = ""
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("Name") = ""
                    ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("TypeExport") = ""

                    ' When several rows share the same KodeFileExport, only the first one returned
                    ' is used.
                    strSQL = "SELECT DISTINCT * FROM I_ExpHOTableName WHERE KodeFileExport =" & pc_StrToSQL(ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("TableName"))
                    ds = da_GetDS(strSQL)
                    If ds.Tables(0).Rows.Count > 0 Then
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("Priority") = ds.Tables(0).Rows(0)("Priority")
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("DBTableName") = ds.Tables(0).Rows(0)("TableName")
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("DBFldNoTrans") = ds.Tables(0).Rows(0)("FldNoTrans")
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("Name") = ds.Tables(0).Rows(0)("Name")
                        ds_tmp.Tables(0).Rows(ds_tmp.Tables(0).Rows.Count - 1)("TypeExport") = ds.Tables(0).Rows(0)("TypeExport")
                    End If
                End If
            Next
            ' The ascending sort puts the unmatched -99 files first; they still count toward the
            ' progress bar. Each dv.ToTable call builds a new sorted copy, so row n of
            ' dt_FileExport is the same file as row n used to open the workbook.
            Dim dv As New DataView(ds_tmp.Tables(0))
            dv.Sort = "Priority ASC"
            PBLoading.Value = 0
            PBLoading.Minimum = 0
            PBLoading.Maximum = dv.ToTable.Rows.Count
            For n = 0 To dv.ToTable.Rows.Count - 1
                Try
                    Dim dt_FileExport As DataTable = dv.ToTable
                    ' The path is the import folder plus the bare file name stored earlier. Using
                    ' disposes the package after each file. Any exception for one file is caught
                    ' by the surrounding Try, so the loop moves on to the next file.
                    Using excel As OfficeOpenXml.ExcelPackage = New OfficeOpenXml.ExcelPackage(New FileInfo((Trim(m_strFolderImport & dv.ToTable.Rows(n)("FileName")))))
                    If Not IsNothing(excel) Then
                        Dim workBook As OfficeOpenXml.ExcelWorkbook = excel.Workbook
                        ' Only the worksheet at item 1 is read; any other sheets in the workbook
                        ' are ignored.
                        Dim currentWorksheet As OfficeOpenXml.ExcelWorksheet = workBook.Worksheets.Item(1)
                        Dim c, r As Integer

                        'check all file in TableName event INSERT
                        c = 1
                        ' Cells are addressed by row and column. Row 1 is the header, data starts
                        ' at row 2, and c walks across the header columns.
                        r = 2
                        strInsertFields = ""
                        strSelectFields = ""
                        strUpdateFields = ""
                        n_Loop = 0
                        strSQL = ""
                        strTmp = ""

                        ' Files with no table mapping are skipped entirely and remain in the
                        ' import folder.
                        If dt_FileExport.Rows(n)("Priority") <> -99 Then
                            ' MASTER files are split by target table. The key-column test comes
                            ' second, so the M_PriceList and M_UserAccessGroup branches are
                            ' reached only when their mapping has an empty DBFldNoTrans.
                            If dt_FileExport.Rows(n)("TypeExport") = "MASTER" Then
                                If dt_FileExport.Rows(n)("DBTableName") = "M_Member" Then
                                    Try
                                        ' The header scan stops at the first blank header cell.
                                        ' Example: headers MemberID and Name with key MemberID
                                        ' give the insert list " [MemberID], [Name]", the select
                                        ' list " a.[MemberID], a.[Name]" and the update list "
                                        ' [Name]=b.[Name]". The key column never appears in the
                                        ' SET list.
                                        While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                            strInsertFields = strInsertFields & IIf(strInsertFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            strSelectFields = strSelectFields & IIf(strSelectFields = "", " a.", ", a.") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            If Not Trim(currentWorksheet.Cells(1, c).Value) = dt_FileExport.Rows(n)("DBFldNoTrans") Then
                                                strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value)) & "=b." & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            End If
                                            n_Loop += 1
                                            c += 1
                                        End While
                                        c = 1
                                        ' Each data row, up to the first row whose first cell is
                                        ' blank, becomes one SELECT of values aliased by header
                                        ' name. A cell holding the text NULL becomes SQL NULL, and
                                        ' every other value goes through pc_StrToSQL. Two rows
                                        ' give " SELECT v1 AS [MemberID], v2 AS [Name] UNION ALL
                                        ' SELECT ...".
                                        While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                            If r > 2 Then strTmp = strTmp & " UNION ALL " & vbNewLine
                                            strTmp = strTmp & " SELECT "
                                            For i As Integer = 1 To n_Loop
                                                strTmp = strTmp & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                            Next
                                            r += 1
                                        End While
                                        ' The LEFT JOIN on the key, filtered to rows where b's key
                                        ' is NULL or empty, inserts only the sheet rows whose key
                                        ' is not yet in the table.
                                        strSQL = "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strSelectFields & " FROM (" & strTmp & ") a" & " LEFT JOIN " & dt_FileExport.Rows(n)("DBTableName") & " b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b. " & dt_FileExport.Rows(n)("DBFldNoTrans") & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') = ''"
                                        b_Ok = da_ExecSQL(strSQL)

                                        ' After a successful insert, the UPDATE joins the table to
                                        ' the sheet rows on the key and overwrites every non-key
                                        ' column for the keys present in the sheet. Rows just
                                        ' inserted also match and are rewritten with the same
                                        ' values. This branch has no UpdateDate check.
                                        If b_Ok = True Then
                                            'check all file in TableName event UPDATE
                                            strSQL = "UPDATE " & dt_FileExport.Rows(n)("DBTableName") & " SET " & strUpdateFields & " FROM " & dt_FileExport.Rows(n)("DBTableName") & " a" & " LEFT JOIN ( " & strTmp & " ) b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b." & dt_FileExport.Rows(n)("DBFldNoTrans") & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') <> ''"
                                            b_Ok = da_ExecSQL(strSQL)
                                        End If
                                        ' The file is removed only when both statements succeeded.
                                        ' An exception skips the rest of the block, and the empty
                                        ' Catch leaves the file in place.
                                        If b_Ok = True Then
                                            My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf dt_FileExport.Rows(n)("DBFldNoTrans") <> "" Then
                                    ' Generic keyed MASTER import. The header and value building
                                    ' is the same as for M_Member, but here the join to the target
                                    ' table is appended to strTmp so that the UPDATE below can
                                    ' reuse it.
                                    Try
                                        While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                            strInsertFields = strInsertFields & IIf(strInsertFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            strSelectFields = strSelectFields & IIf(strSelectFields = "", " a.", ", a.") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            If Not Trim(currentWorksheet.Cells(1, c).Value) = dt_FileExport.Rows(n)("DBFldNoTrans") Then
                                                strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value)) & "=b." & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            End If
                                            c += 1
                                            n_Loop += 1
                                        End While

                                        strSQL = "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strSelectFields & " FROM ("
                                        c = 1
                                        While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                            If r > 2 Then strTmp = strTmp & " UNION ALL " & vbNewLine
                                            strTmp = strTmp & " SELECT "
                                            For i As Integer = 1 To n_Loop
                                                strTmp = strTmp & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                            Next
                                            r += 1
                                        End While

                                        ' strTmp now ends with ") a LEFT JOIN <table> b ON a.<key>
                                        ' = b. <key>" and is the complete FROM source of the
                                        ' insert.
                                        strTmp = strTmp & ") a LEFT JOIN " & dt_FileExport.Rows(n)("DBTableName") & " b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b. " & dt_FileExport.Rows(n)("DBFldNoTrans")
                                        strSQL = strSQL & strTmp & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') = ''"
                                        b_Ok = da_ExecSQL(strSQL)

                                        If b_Ok = True Then
                                            ' By this point the insert has run, so "SELECT a.*
                                            ' FROM (...) WHERE b.<key> <> ''" returns the sheet
                                            ' rows whose key is now in the table. A target row is
                                            ' overwritten only when its UpdateDate is older than
                                            ' the sheet's or is NULL, so the sheet must carry an
                                            ' UpdateDate column.
                                            strSQL = "UPDATE " & dt_FileExport.Rows(n)("DBTableName") & " SET " & strUpdateFields & " FROM " & dt_FileExport.Rows(n)("DBTableName") & " a" & " LEFT JOIN (SELECT a.* FROM (" & strTmp & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') <> '') b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b." & dt_FileExport.Rows(n)("DBFldNoTrans") & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') <> '' AND (a.UpdateDate < b.UpdateDate OR a.UpdateDate IS NULL)"
                                            b_Ok = da_ExecSQL(strSQL)
                                        End If
                                        If b_Ok = True Then
                                            My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf dt_FileExport.Rows(n)("DBTableName") = "M_PriceList" Then
                                    ' Price lists are keyed on the pair SupplierID and ItemId
                                    ' instead of DBFldNoTrans, and both are left out of the SET
                                    ' list. strInsertFields is built with "a." prefixes and serves
                                    ' as both the column list and the select list.
                                    Try
                                        While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                            strInsertFields = strInsertFields & IIf(strInsertFields = "", " a.", ", a.") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            If Not Trim(currentWorksheet.Cells(1, c).Value) = "SupplierID" And Not Trim(currentWorksheet.Cells(1, c).Value) = "ItemId" Then
                                                strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value)) & "=b." & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            End If
                                            c += 1
                                            n_Loop += 1
                                        End While

                                        strSQL = "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strInsertFields & " FROM ("
                                        c = 1
                                        While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                            If r > 2 Then strTmp = strTmp & " UNION ALL "
                                            strTmp = strTmp & " SELECT "
                                            For i As Integer = 1 To n_Loop
                                                strTmp = strTmp & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                            Next
                                            r += 1
                                        End While

                                        strTmp = strTmp & ") a" & " LEFT JOIN " & dt_FileExport.Rows(n)("DBTableName") & " b ON a.SupplierID = b.SupplierID AND a.ItemId = b.ItemID"
                                        ' Only rows whose SupplierID and ItemId pair finds no
                                        ' match are inserted. The UPDATE then rewrites the other
                                        ' columns for the pairs found, with no UpdateDate check.
                                        strSQL = strSQL & strTmp & " WHERE COALESCE(b.SupplierID,'') = ''"
                                        b_Ok = da_ExecSQL(strSQL)
                                        If b_Ok = True Then
                                            strSQL = "UPDATE " & dt_FileExport.Rows(n)("DBTableName") & " SET " & strUpdateFields & " FROM " & dt_FileExport.Rows(n)("DBTableName") & " a" & " LEFT JOIN (SELECT a.* FROM (" & strTmp & " WHERE COALESCE(b.SupplierID,'') <> '') b ON a.SupplierID = b.SupplierID AND a.ItemId = b.ItemId" & " WHERE COALESCE(b.SupplierID,'') <> ''"
                                            b_Ok = da_ExecSQL(strSQL)
                                        End If
                                        If b_Ok = True Then
                                            My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                ElseIf dt_FileExport.Rows(n)("DBTableName") = "M_UserAccessGroup" Then
                                    ' User access groups: the DetailNo column is dropped from the
                                    ' column lists and from each row's values. n_Loop still counts
                                    ' it, so the value loop stays aligned with the header
                                    ' positions.
                                    Try
                                        While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                            If Not Trim(currentWorksheet.Cells(1, c).Value) = "DetailNo" Then
                                                strInsertFields = strInsertFields & IIf(strInsertFields = "", "", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                                strSelectFields = strSelectFields & IIf(strSelectFields = "", "", ", ") & "a." & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            End If

                                            c += 1
                                            n_Loop += 1
                                        End While

                                        ' If the third "_" part of the file name, without its
                                        ' extension, equals "0000000001", a DELETE of the whole
                                        ' table is prepended. It runs in the same da_ExecSQL call
                                        ' before the insert, so that file replaces the table's
                                        ' contents, while other files only add rows.
                                        If dt_FileExport.Rows(n)("FileName").ToString().Trim().Split("_"c)(2).Replace(".xlsx", "").Replace(".xls", "") = "0000000001" Then
                                            strSQL = "DELETE FROM " & dt_FileExport.Rows(n)("DBTableName") & vbNewLine & vbNewLine
                                        Else
                                            strSQL = ""
                                        End If
                                        strSQL = strSQL & "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strSelectFields & " FROM ("
                                        c = 1
                                        While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                            If r > 2 Then strSQL = strSQL & " UNION ALL "
                                            strSQL = strSQL & " SELECT "
                                            For i As Integer = 1 To n_Loop
                                                If Not Trim(currentWorksheet.Cells(1, i).Value) = "DetailNo" Then
                                                    strSQL = strSQL & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                                End If
                                            Next
                                            r += 1
                                        End While
                                        ' The inner joins to M_User and M_AksesGroup drop any row
                                        ' whose UserId or AksesGroupCode has no match there. Only
                                        ' rows that point at existing users and groups are
                                        ' inserted.
                                        strSQL = strSQL & ") a JOIN M_User u ON u.UserId = a.UserId " & " JOIN M_AksesGroup x ON x.AccessGroupID = a.AksesGroupCode "
                                        b_Ok = da_ExecSQL(strSQL)

                                        If b_Ok = True Then
                                            My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                Else
                                    ' Remaining MASTER tables with no key column get a plain
                                    ' insert of every sheet row. DetailNo is dropped, and the same
                                    ' optional delete-first rule on the file name applies.
                                    Try
                                        While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                            If Not Trim(currentWorksheet.Cells(1, c).Value) = "DetailNo" Then
                                                strInsertFields = strInsertFields & IIf(strInsertFields = "", "", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                            End If
                                            c += 1
                                            n_Loop += 1
                                        End While
                                        If dt_FileExport.Rows(n)("FileName").ToString().Trim().Split("_"c)(2).Replace(".xlsx", "").Replace(".xls", "") = "0000000001" Then
                                            strSQL = "DELETE FROM " & dt_FileExport.Rows(n)("DBTableName") & vbNewLine & vbNewLine
                                        Else
                                            strSQL = ""
                                        End If
                                        ' " SELECT a." qualifies only the first name in
                                        ' strInsertFields. The other names resolve against the
                                        ' single derived table a.
                                        strSQL = strSQL & "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT a." & strInsertFields & " FROM ("
                                        c = 1
                                        While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                            If r > 2 Then strSQL = strSQL & " UNION ALL "
                                            strSQL = strSQL & " SELECT "
                                            For i As Integer = 1 To n_Loop
                                                If Not Trim(currentWorksheet.Cells(1, i).Value) = "DetailNo" Then
                                                    strSQL = strSQL & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                                End If
                                            Next
                                            r += 1
                                        End While
                                        strSQL = strSQL & ") a"
                                        b_Ok = da_ExecSQL(strSQL)

                                        If b_Ok = True Then
                                            My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                        End If
                                    Catch ex As Exception

                                    End Try
                                End If
                            ElseIf dt_FileExport.Rows(n)("DBTableName") = "I_ItemDetail" Then
                                ' Item details are keyed on DBFldNoTrans together with BranchID.
                                ' The key, COGS and BranchID are kept out of the SET list, so an
                                ' update never changes them.
                                Try
                                    While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                        strInsertFields = strInsertFields & IIf(strInsertFields = "", " a.", ", a.") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                        If Not Trim(currentWorksheet.Cells(1, c).Value) = dt_FileExport.Rows(n)("DBFldNoTrans") And Not Trim(currentWorksheet.Cells(1, c).Value) = "COGS" And Not Trim(currentWorksheet.Cells(1, c).Value) = "BranchID" Then
                                            strUpdateFields = strUpdateFields & IIf(strUpdateFields = "", " ", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value)) & "=b." & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                        End If
                                        c += 1
                                        n_Loop += 1
                                    End While

                                    strSQL = "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strInsertFields & " FROM ("
                                    c = 1
                                    While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                        If r > 2 Then strTmp = strTmp & " UNION ALL "
                                        strTmp = strTmp & " SELECT "
                                        For i As Integer = 1 To n_Loop
                                            strTmp = strTmp & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                        Next
                                        r += 1
                                    End While

                                    strTmp = strTmp & ") a" & " LEFT JOIN " & dt_FileExport.Rows(n)("DBTableName") & " b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b. " & dt_FileExport.Rows(n)("DBFldNoTrans") & " AND a.BranchId = b.BranchID"
                                    ' Inserts only the sheet rows whose key and branch pair is not
                                    ' yet in the table.
                                    strSQL = strSQL & strTmp & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') = ''"
                                    b_Ok = da_ExecSQL(strSQL)

                                    If b_Ok = True Then
                                        ' As in the generic keyed branch, an existing row is
                                        ' updated only when its UpdateDate is older than the
                                        ' sheet's or is NULL. The match also requires the same
                                        ' BranchID.
                                        strSQL = "UPDATE " & dt_FileExport.Rows(n)("DBTableName") & " SET " & strUpdateFields & " FROM " & dt_FileExport.Rows(n)("DBTableName") & " a" & " LEFT JOIN (SELECT a.* FROM (" & strTmp & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') <> '') b ON a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " = b." & dt_FileExport.Rows(n)("DBFldNoTrans") & " AND a.BranchId = b.BranchID" & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ",'') <> '' AND (a.UpdateDate < b.UpdateDate OR a.UpdateDate IS NULL)"
                                        b_Ok = da_ExecSQL(strSQL)
                                    End If
                                    If b_Ok = True Then
                                        My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                    End If
                                Catch ex As Exception

                                End Try
                            ElseIf dt_FileExport.Rows(n)("DBTableName") = "T_Transfer" Then
                                ' Transfers, transfer details and PO details are handed to their
                                ' own routines with the bare file name. This loop does not delete
                                ' those files itself.
                                ImportDataTransfer(dt_FileExport.Rows(n)("FileName"), dt_FileExport.Rows(n)("DBTableName"), dt_FileExport.Rows(n)("DBFldNoTrans"))
                            ElseIf dt_FileExport.Rows(n)("DBTableName") = "T_TransferDetail" Then
                                ImportDataTransferDetail(dt_FileExport.Rows(n)("FileName"), dt_FileExport.Rows(n)("DBTableName"), dt_FileExport.Rows(n)("DBFldNoTrans"))
                            ElseIf dt_FileExport.Rows(n)("DBTableName") = "T_PODetail" Then
                                ImportDataPODetail(dt_FileExport.Rows(n)("FileName"))
                            Else
                                ' Any other non-MASTER table inserts only the sheet rows whose key
                                ' is not yet present. Existing rows are left untouched, because
                                ' this branch has no update.
                                Try
                                    While Trim(currentWorksheet.Cells(1, c).Value) <> ""
                                        strInsertFields = strInsertFields & IIf(strInsertFields = "", "", ", ") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                        strSelectFields = strSelectFields & IIf(strSelectFields = "", " a.", ", a.") & QuoteColumnName(Trim(currentWorksheet.Cells(1, c).Value))
                                        c += 1
                                        n_Loop += 1
                                    End While

                                    strSQL = "INSERT INTO " & dt_FileExport.Rows(n)("DBTableName") & " (" & strInsertFields & ") " & " SELECT " & strSelectFields & " FROM ("
                                    c = 1
                                    While Trim(currentWorksheet.Cells(r, 1).Value) <> ""
                                        If r > 2 Then strSQL = strSQL & " UNION ALL "
                                        strSQL = strSQL & " SELECT "
                                        For i As Integer = 1 To n_Loop
                                            strSQL = strSQL & IIf(Trim(currentWorksheet.Cells(r, i).Value) = "NULL", "NULL", pc_StrToSQL(Trim(currentWorksheet.Cells(r, i).Value))) & " AS " & QuoteColumnName(Trim(currentWorksheet.Cells(1, i).Value)) & IIf(i = n_Loop, "", ", ")
                                        Next
                                        r += 1
                                    End While
                                    strSQL = strSQL & ") a LEFT JOIN " & dt_FileExport.Rows(n)("DBTableName") & " b ON b." & dt_FileExport.Rows(n)("DBFldNoTrans") & "= a." & dt_FileExport.Rows(n)("DBFldNoTrans") & " WHERE COALESCE(b." & dt_FileExport.Rows(n)("DBFldNoTrans") & ", '') = ''"

                                    b_Ok = da_ExecSQL(strSQL)

                                    If b_Ok = True Then
                                        My.Computer.FileSystem.DeleteFile(m_strFolderImport & Trim(dt_FileExport.Rows(n)("FileName") & ""))
                                    End If
                                Catch ex As Exception

                                End Try
                            End If
                        End If

                        ' Progress advances for every file that opened, including skipped files
                        ' and files whose statements failed, so the bar reaches its maximum when
                        ' the loop ends.
                        PBLoading.Value = n + 1
                        lblLoading.Text = n + 1 & ". Import Data " & dt_FileExport.Rows(n)("Name") & " ....." & vbCrLf & "File : " & dt_FileExport.Rows(n)("FileName")
                        ' The pause adds one second per file; for example, 20 files add 20
                        ' seconds. DoEvents then processes pending window messages so the bar and
                        ' label repaint while the loop holds the thread.
                        System.Threading.Thread.Sleep(1000)

                        Application.DoEvents()
                    End If
                    End Using
                    ' Releases this iteration's sorted copy; the next iteration builds a new one.
                    dt_FileExport = Nothing
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try
        ' LastImport is stamped and saved whether or not each file imported. Failures show only as
        ' files left in the import folder.
        My.Settings.LastImport = Now
        My.Settings.Save()
        LoadData()
        PBLoading.Minimum = 0
        ' With Minimum, Maximum and Value all 0, the progress bar is reset to empty.
        PBLoading.Maximum = 0
        PBLoading.Value = 0
        lblLoading.Text = ""
        NotifyIcon1.ShowBalloonTip(1000, "Import Data .....", "Finish import data", ToolTipIcon.Info)
        ' Restores the culture captured before the import began.
        Thread.CurrentThread.CurrentCulture = CultureAtStartOfImport
    End Sub

    ''' <summary>
    ''' Wraps a header name in square brackets for SQL Server and doubles any "]" inside it so the
    ''' name cannot close the bracket early. For example, "Qty]X" becomes "[Qty]]X]".
    ''' </summary>
    Private Shared Function QuoteColumnName(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

End Class
