Imports OfficeOpenXml

''' <summary>
''' Files with the head office: export to packed spreadsheets, upload, download and import,
''' against the stand-ins, in the Export and Import folders beside the program.
''' </summary>
Public Class FileSyncTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs per test. Started hands back the form
    ''' whose private members the tests drive.
    ''' </summary>
    Private ReadOnly form As frmImEx = Started()
    Private ReadOnly ExportDir As String = Path.Combine(BaseDir, "Export")
    Private ReadOnly ImportDir As String = Path.Combine(BaseDir, "Import")
    ''' <summary>
    ''' The tests put the head office's files in Primary's download folder and find uploaded files
    ''' in its upload folder.
    ''' </summary>
    Private ReadOnly Download As String = Path.Combine(Primary, "download")

    ' The tables the tests write, emptied before and after each test so that no class finds another's rows.
    Private Shared ReadOnly EmptyTables As String = String.Join(" ", {"I_TableName", "I_ExpHOTableName", "T_TopUpIsmart", "M_Member", "M_GroupMember", "M_AksesGroupMember",
        "M_UserAttendance", "S_BPP", "T_GR", "T_DO", "T_OwnUse", "R_StockMovement", "S_POS", "I_BOM", "M_User", "M_UserAccessGroup", "M_AksesGroup",
        "M_PriceList", "M_UserBranch", "I_ItemDetail", "T_Transfer", "T_TransferDetail", "T_PODetail", "T_PO", "M_Coupon"}.Select(Function(t) "DELETE FROM " & t))

    Public Sub New()
        ' All four folders are wiped and remade, so files left by an earlier test cannot show up
        ' in the Names checks.
        For Each dir As String In {ExportDir, ImportDir, Download, Path.Combine(Primary, "upload")}
            If Directory.Exists(dir) Then Directory.Delete(dir, True)
            Directory.CreateDirectory(dir)
        Next
        ' All test tables are emptied in one batch, and the test stops at once if that batch
        ' fails.
        Assert.True(da_ExecSQL(EmptyTables))
        SetPrivateField(form, "m_dtTime", Now)
    End Sub

    ' The tray icon is disposed while the display is there: the form's Dispose leaves it under Mono, and its
    ' finalizer, closing the balloon it showed, would end the run with an error.
    Public Sub Dispose() Implements IDisposable.Dispose
        form.NotifyIcon1.Dispose()
        form.Dispose()
        ' The result is not checked here, so a failing cleanup cannot turn a passed test into a
        ' failure.
        da_ExecSQL(EmptyTables)
    End Sub

    Private Shared Function Names(ByVal dir As String) As String()
        ' Names are sorted ordinally so array comparisons do not depend on the file system's
        ' listing order; B001.txt sorts before HO_ names, and those before MASTER.txt.
        Return Directory.GetFiles(dir).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>A query's rows as "a,b;c,d", dates as yyyy-MM-dd.</summary>
    Private Shared Function Rows(ByVal sql As String) As String
        ' Only the first table of the result is used. A NULL prints as empty text, because
        ' DBNull.ToString gives an empty string, so a NULL in the last row leaves a trailing ';',
        ' as in the export test.
        Return String.Join(";", da_GetDS(sql).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), v.ToString())))))
    End Function

    ''' <summary>A spreadsheet as the head office writes one: a header row and rows of text cells, each given as "a,b,c".</summary>
    Private Shared Sub Sheet(ByVal dir As String, ByVal name As String, ByVal ParamArray lines As String())
        Dim file As String = Path.Combine(dir, name)
        ' The old file is removed first, so the package starts a new workbook instead of opening
        ' the earlier one.
        IO.File.Delete(file)
        ' EPPlus writes the Open XML format whatever the extension, so the .xls and .xlsx files
        ' made here differ only in name.
        Using package As New ExcelPackage(New FileInfo(file))
            Dim ws As ExcelWorksheet = package.Workbook.Worksheets.Add("Sheet1")
            For r As Integer = 0 To lines.Length - 1
                Dim cells As String() = lines(r).Split(","c)
                For c As Integer = 0 To cells.Length - 1
                    ' Every cell is a string, so values such as 2026-02-01 or 12 reach the import
                    ' as text.
                    ws.Cells(r + 1, c + 1).Value = cells(c)
                Next
            Next
            package.Save()
        End Using
    End Sub

    Private Shared Function SevenZip(ByVal args As String) As String
        ' With UseShellExecute off, 7za is looked up on the PATH. Standard output is read to the
        ' end before WaitForExit, because waiting first could block for good once the pipe buffer
        ' filled.
        Dim p As Process = Process.Start(New ProcessStartInfo("7za", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    ''' <summary>The spreadsheet packed alone into the archive of the same name, and removed.</summary>
    Private Shared Sub Pack(ByVal dir As String, ByVal name As String)
        Dim xls As String = Path.Combine(dir, name)
        ' a -y adds to the archive and answers yes to any prompt. For HO_B001_POH_0000000001.xls
        ' the archive is HO_B001_POH_0000000001.7z in the same folder.
        SevenZip("a -y """ & Path.ChangeExtension(xls, ".7z") & """ """ & xls & """")
        File.Delete(xls)
    End Sub

    <Fact>
    Public Sub ScheduledRun_ExportsPacksAndUploads_ThenDownloadsAndImportsWhatTheHeadOfficeLists()
        ' The export side gets one own-use transaction, OU1, with a stock movement. The import
        ' side gets two head-office kinds, BOM as MASTER and POH as TRANS, both with a NULL last
        ' download.
        Assert.True(da_ExecSQL("INSERT INTO I_TableName VALUES ('T_OwnUse', 'Own use', 'OUH', 'OwnUseNo', '2000-01-01', '1900-01-01', 1) " &
            "INSERT INTO T_OwnUse (OwnUseNo, BranchID) VALUES ('OU1', 'B001') INSERT INTO R_StockMovement (BranchID, TransactionNo, TransactionDateTime) VALUES ('B001', 'OU1', '2020-06-01') " &
            "INSERT INTO I_ExpHOTableName VALUES ('BOM', 'I_BOM', 'BOM', 'ItemId', 'MASTER', 1, NULL), ('POH', 'T_PO', 'PO', 'PONo', 'TRANS', 2, NULL)"))
        ' The BOM sheet stays a plain .xls and the POH sheet is packed, so one run goes through
        ' both the plain and the packed import.
        Sheet(Download, "HO_BOM_0000000001.xls", "ItemId,UpdateDate", "I9,2026-01-01")
        Sheet(Download, "HO_B001_POH_0000000001.xls", "PONo,BranchID", "PO9,B001")
        Pack(Download, "HO_B001_POH_0000000001.xls")
        ' A MASTER.txt line is the file name followed by _ and a four-digit version, while
        ' B001.txt lists bare names.
        File.WriteAllLines(Path.Combine(Download, "MASTER.txt"), {"HO_BOM_0000000001.xls_0001"})
        File.WriteAllLines(Path.Combine(Download, "B001.txt"), {"HO_B001_POH_0000000001.7z"})
        Settings.LastUpload = #1/1/2000# : Settings.LastDownload = #1/1/2000# : Settings.LastImport = #1/1/2000#
        SetPrivateField(form, "m_intCount", 1800) ' the tick on which the timer runs the file steps

        ' One call of the tick handler, made through reflection with the form as sender, has to
        ' carry out export, upload, download and import, as the asserts below check.
        CallPrivate(form, "Timer1_Tick", form, EventArgs.Empty)
        form.Timer1.Enabled = False

        ' 7za l lists the archive's contents, so this checks that the uploaded archive holds the
        ' own-use sheet. Number 0000000001 is the first because no own-use row had a file number
        ' yet.
        Assert.Contains("ST_B001_OUH_0000000001.xls", SevenZip("l """ & Path.Combine(Primary, "upload", "ST_B001_OUH_0000000001.7z") & """"))
        Assert.Empty(Directory.GetFiles(ExportDir))
        ' OU1 carries the new file number and an upload time.
        Assert.Equal("ST_B001_OUH_0000000001", Rows("SELECT ExportedFileNo FROM T_OwnUse WHERE UploadDateTime IS NOT NULL"))
        ' I_BOM got its row from the plain sheet and T_PO its row from the packed one.
        Assert.Equal("I9", Rows("SELECT ItemId FROM I_BOM"))
        Assert.Equal("PO9,B001", Rows("SELECT PONo, BranchID FROM T_PO"))
        ' Only the two list files stay in Import; the imported sheet and the archive are gone.
        Assert.Equal({"B001.txt", "MASTER.txt"}, Names(ImportDir))
    End Sub

    <Fact>
    Public Sub Export_EachVariantPacksItsNumberedFileAndStampsItsRows_NothingNewWritesNone()
        Assert.True(da_ExecSQL("INSERT INTO I_TableName VALUES " &
            "('T_TopUpIsmart', 'Top up', 'TUP', 'VoucherSN', '2000-01-01', '1900-01-01', 1), ('M_Member', 'Member', 'MBR', 'MemberID', '2000-01-01', '1900-01-01', 1), " &
            "('M_UserAttendance', 'Attendance', 'ATT', 'ID', '2000-01-01', '1900-01-01', 1), ('S_BPP', 'BPP', 'BPH', 'BPPNo', '2000-01-01', '1900-01-01', 1), " &
            "('T_GR', 'GR', 'GRH', 'GRNo', '2000-01-01', '1900-01-01', 1), ('T_DO', 'DO', 'DOH', 'DONo', '2000-01-01', '1900-01-01', 1), " &
            "('M_Coupon', 'Voucher', 'VCR', 'CouponNo', '2000-01-01', '1900-01-01', 1)"))
        ' V1 and P0 already carry file numbers 4 and 9, so the next files are numbered 5 and 10
        ' and only V2 and P1 get stamped. Attendance and GR start at 1. DO1 has no stock movement
        ' row, unlike GR1.
        Assert.True(da_ExecSQL("INSERT INTO T_TopUpIsmart (BranchId, TopUpDate, VoucherSN, ExportedFileNo) VALUES ('B001', '2020-06-01', 'V1', 'ST_B001_TUP_0000000004'), ('B001', '2020-06-01', 'V2', NULL) " &
            "INSERT INTO M_Member (MemberID, GroupMemberID, EntryDate, UpdateDate) VALUES ('M1', 'G1', '2020-06-01', NULL) " &
            "INSERT INTO M_GroupMember (GroupMemberID) VALUES ('G1') INSERT INTO M_AksesGroupMember (AccessGroupID, GroupMemberID) VALUES ('STORE', 'G1') " &
            "INSERT INTO M_UserAttendance (UserId, BranchId, AttendanceType, AttendanceDateTime) VALUES ('U1', 'B001', 'IN', '2020-06-01') " &
            "INSERT INTO S_BPP (BPPNo, BranchId, BPPDate, ExportedFileNo) VALUES ('P0', 'B001', '2020-06-01', 'ST_B001_BPH_0000000009'), ('P1', 'B001', '2020-06-01', NULL) " &
            "INSERT INTO T_GR (GRNo, BranchID) VALUES ('GR1', 'B001') INSERT INTO T_DO (DONo, BranchID) VALUES ('DO1', 'B001') " &
            "INSERT INTO R_StockMovement (BranchID, TransactionNo, TransactionDateTime) VALUES ('B001', 'GR1', '2020-06-01') " &
            "INSERT INTO M_Coupon (CouponNo, POSNo, BranchId, EntryDate) VALUES ('C1', 'S1', 'B001', '2020-06-01')"))

        form.ExportData()

        ' M_Member and M_Coupon give names without a number, ST_B001_MBR and ST_B001_VCR, and no
        ' DOH file is written.
        Assert.Equal({"ST_B001_ATT_0000000001.7z", "ST_B001_BPH_0000000010.7z", "ST_B001_GRH_0000000001.7z", "ST_B001_MBR.7z", "ST_B001_TUP_0000000005.7z", "ST_B001_VCR.7z"}, Names(ExportDir))
        ' The rows come in UNION ALL order. DO1's ExportedFileNo is NULL and prints empty, which
        ' gives the trailing ';'.
        Assert.Equal("ST_B001_TUP_0000000005;ST_B001_ATT_0000000001;ST_B001_BPH_0000000010;ST_B001_GRH_0000000001;", Rows("SELECT ExportedFileNo FROM T_TopUpIsmart WHERE VoucherSN = 'V2' " &
            "UNION ALL SELECT ExportedFileNo FROM M_UserAttendance UNION ALL SELECT ExportedFileNo FROM S_BPP WHERE BPPNo = 'P1' UNION ALL SELECT ExportedFileNo FROM T_GR UNION ALL SELECT ExportedFileNo FROM T_DO"))
        ' Every other table's LastExport moved on; T_DO, which wrote nothing, keeps 2000-01-01.
        Assert.Equal("T_DO", Rows("SELECT TableName FROM I_TableName WHERE LastExport = '2000-01-01'"))
    End Sub

    <Fact>
    Public Sub Export_LogsATableThatFails_AndStillExportsTheTablesAfterIt()
        ' Two rows are set up to fail: T_OwnUse with a NULL second column, and T_DO naming a key
        ' column that does not exist. T_GR comes after them and is valid.
        Assert.True(da_ExecSQL("INSERT INTO I_TableName VALUES ('T_OwnUse', NULL, 'OUH', 'OwnUseNo', '2000-01-01', '1900-01-01', 1), " &
            "('T_DO', 'DO', 'DOH', 'NoSuchColumn', '2000-01-01', '1900-01-01', 1), ('T_GR', 'GR', 'GRH', 'GRNo', '2000-01-01', '1900-01-01', 1)"))
        Assert.True(da_ExecSQL("INSERT INTO T_GR (GRNo, BranchID) VALUES ('GR1', 'B001') INSERT INTO R_StockMovement (BranchID, TransactionNo, TransactionDateTime) VALUES ('B001', 'GR1', '2020-06-01')"))
        ' Logged returns the whole log, so its length here marks where this run's entries begin.
        Dim logBefore As Integer = Logged().Length

        form.ExportData()

        ' The GR file is still written after the failures, and both export routines leave an entry
        ' in the log.
        Assert.Equal({"ST_B001_GRH_0000000001.7z"}, Names(ExportDir))
        Dim log As String = Logged().Substring(logBefore)
        Assert.Contains("/ExportData : ", log)
        Assert.Contains("/ExportDataOther : ", log)
    End Sub

    <Fact>
    Public Sub Upload_KeepsAFileWhoseAnswerIsNotItsLength_StampsAndDeletesItOnceTheHeadOfficeKeepsIt()
        ' Upload has to find this row through the file number in the archive's name.
        Assert.True(da_ExecSQL("INSERT INTO S_POS (POSNo, BranchId, ExportedFileNo) VALUES ('S1', 'B001', 'ST_B001_PSH_0000000001')"))
        Dim dir As String = Path.Combine(ExportDir, "out_1") & Path.DirectorySeparatorChar ' the code is read from the name, not the folder
        Directory.CreateDirectory(dir)
        SetPrivateField(form, "m_strFolderExport", dir)
        ' Arbitrary bytes, compared byte for byte with the uploaded copy below.
        Dim file As String = Path.Combine(dir, "ST_B001_PSH_0000000001.7z"), data As Byte() = {55, 122, 0, 13, 10, 255}
        IO.File.WriteAllBytes(file, data)
        ' The first upload goes to Settings.URLPing. The file must stay in Export and the row must
        ' stay unstamped.
        SetPrivateField(form, "HttpAddr", Settings.URLPing)
        form.UploadData()
        Assert.True(IO.File.Exists(file))
        Assert.Null(Scalar("SELECT UploadDateTime FROM S_POS"))

        ' With the proper address the file leaves Export and lands unchanged in Primary's upload
        ' folder. The row is stamped and LastUpload falls inside this second run.
        SetPrivateField(form, "HttpAddr", Settings.HttpAddr)
        Dim start As Date = Now.AddSeconds(-1)
        form.UploadData()
        Assert.False(IO.File.Exists(file))
        Assert.Equal(data, IO.File.ReadAllBytes(Path.Combine(Primary, "upload", "ST_B001_PSH_0000000001.7z")))
        Assert.NotNull(Scalar("SELECT UploadDateTime FROM S_POS"))
        Assert.InRange(Settings.LastUpload, start, Now)
    End Sub

    <Fact>
    Public Sub Download_FetchesEachGroupOfANewerOrAFirstVersion_SkipsAnOldOne_ReportsBranchFiles_RefusesNamesOutsideImport()
        ' Before the download, ITM has version 0005 stored, SUP has 0007 and BOM has none.
        Assert.True(da_ExecSQL("INSERT INTO I_ExpHOTableName VALUES ('ITM', 'I_Item', 'Item', 'ItemId', 'MASTER', 1, '0005'), " &
            "('SUP', 'M_Supplier', 'Supplier', 'SupplierID', 'MASTER', 2, '0007'), ('BOM', 'I_BOM', 'BOM', 'ItemId', 'MASTER', 3, NULL)"))
        ' ITM lists 0006 against a stored 0005, so both its files are fetched. SUP lists 0007,
        ' equal to its stored version, so it is skipped. BOM has none stored, so its 0002 files
        ' are fetched as a first version.
        Dim master As String() = {"HO_ITM_0000000001.xls_0006", "HO_ITM_0000000002.xls_0006", "HO_SUP_0000000001.xls_0007", "HO_BOM_0000000001.xls_0002", "HO_BOM_0000000002.xls_0002"}
        ' Each file on disk is its list line without the last five characters, the _NNNN version,
        ' and holds its own name as content.
        For Each name As String In master.Select(Function(l) l.Substring(0, l.Length - 5)).Concat({"HO_B001_TRF_0000000001.xls", "outside.xls"})
            File.WriteAllText(Path.Combine(Download, name), name)
        Next
        File.WriteAllLines(Path.Combine(Download, "MASTER.txt"), master)
        ' The second line leads out of Import through ../, to BaseDir's download\outside.xls, the
        ' path built just below.
        File.WriteAllLines(Path.Combine(Download, "B001.txt"), {"HO_B001_TRF_0000000001.xls", "../download/outside.xls"})
        Dim outside As String = Path.Combine(BaseDir, "download", "outside.xls")
        Directory.CreateDirectory(Path.GetDirectoryName(outside))
        ' The folder is made and any old file removed, so the File.Exists check below shows
        ' whether anything was written there.
        File.Delete(outside)
        Dim start As Date = Now.AddSeconds(-1)

        form.DownloadData()

        ' No SUP file and no outside.xls arrive, and both lists are copied along.
        Assert.Equal({"B001.txt", "HO_B001_TRF_0000000001.xls", "HO_BOM_0000000001.xls", "HO_BOM_0000000002.xls", "HO_ITM_0000000001.xls", "HO_ITM_0000000002.xls", "MASTER.txt"}, Names(ImportDir))
        ' Stored versions now match what was fetched: BOM 0002 and ITM 0006, while SUP stays at
        ' 0007.
        Assert.Equal("BOM,0002;ITM,0006;SUP,0007", Rows("SELECT KodeFileExport, StoreLastDownload FROM I_ExpHOTableName ORDER BY 1"))
        ' The head office's B001.txt ends up holding only the refused name; the fetched TRF line
        ' no longer appears in it.
        Assert.Equal({"../download/outside.xls"}, File.ReadAllLines(Path.Combine(Download, "B001.txt")))
        Assert.False(File.Exists(outside))
        Assert.InRange(Settings.LastDownload, start, Now)
    End Sub

    ''' <summary>
    ''' Each query is run with ORDER BY 1, 2 appended, and its position matches the expected rows in
    ''' the import test.
    ''' </summary>
    Private Shared ReadOnly ImportedQueries As String() = {"SELECT UserId, Username, UpdateDate FROM M_User", "SELECT UserId, AksesGroupCode FROM M_UserAccessGroup",
        "SELECT MemberID, GroupMemberID FROM M_Member", "SELECT SupplierID, ItemId, UpdateDate FROM M_PriceList", "SELECT UserId, BranchID FROM M_UserBranch",
        "SELECT ItemId, COGS, SellingPrice FROM I_ItemDetail", "SELECT TransNo, Remark FROM T_Transfer", "SELECT TransNo, ItemID FROM T_TransferDetail",
        "SELECT PONo, ItemID FROM T_PODetail", "SELECT PONo, BranchID FROM T_PO"}

    ''' <summary>One file of each kind, two of them packed, one failing and one with no mapping.</summary>
    Private Sub MakeImportFiles()
        Sheet(ImportDir, "HO_USR_0000000001.xls", "UserId,Username,UpdateDate", "U1,Ann,2026-02-01", "U2,Bob,2026-02-01", "U3,Cid,2026-02-01")
        Sheet(ImportDir, "HO_UAG_0000000001.xls", "UserId,AksesGroupCode", "U3,STORE", "UX,STORE")
        Sheet(ImportDir, "HO_MBR_0000000001.xls", "MemberID,GroupMemberID", "M1,G2", "M2,G1")
        Sheet(ImportDir, "HO_PRL_0000000001.xls", "SupplierID,ItemId,UpdateDate", "S1,I1,2026-02-01", "S1,I2,2026-02-01")
        ' The UBR sheet alone has the .xlsx extension.
        Sheet(ImportDir, "HO_UBR_0000000001.xlsx", "UserId,BranchID", "U1,B001")
        Sheet(ImportDir, "HO_B001_IDT_0000000001.xls", "ItemId,BranchID,COGS,SellingPrice,UpdateDate", "I1,B001,7,12,2026-02-01", "I2,B001,3,4,2026-02-01")
        Sheet(ImportDir, "HO_B001_TRF_0000000001.xls", "TransNo,Remark", "T1,new", "T2,new")
        Sheet(ImportDir, "HO_B001_TRD_0000000001.xls", "TransNo,ItemID", "T1,I1", "T2,I1")
        Sheet(ImportDir, "HO_B001_POD_0000000001.xls", "PONo,ItemID", "PO1,I1", "PO1,I2")
        Sheet(ImportDir, "HO_B001_POH_0000000001.xls", "PONo,BranchID", "PO0,B9", "PO1,B001")
        ' BAD maps to T_DO, which has no NoSuchColumn, so this file fails to import.
        Sheet(ImportDir, "HO_B001_BAD_0000000001.xls", "DONo,NoSuchColumn", "D1,x")
        ' XYZ appears in no I_ExpHOTableName row.
        Sheet(ImportDir, "HO_XYZ_0000000001.xls", "A,B", "a,b")
        ' USR, a MASTER kind, and TRF, a TRANS kind, reach the import as archives.
        Pack(ImportDir, "HO_USR_0000000001.xls")
        Pack(ImportDir, "HO_B001_TRF_0000000001.xls")
    End Sub

    <Fact>
    Public Sub Import_UnpacksAndImportsEachKindByItsRuleInPriorityOrder_AgainAddsNothing_KeepsFailingAndUnmappedFiles()
        ' The kinds are entered out of priority order, with UAG at priority 2 listed first. UAG,
        ' PRL and UBR have an empty key column.
        Assert.True(da_ExecSQL("INSERT INTO I_ExpHOTableName VALUES ('UAG', 'M_UserAccessGroup', 'UAG', '', 'MASTER', 2, NULL), ('USR', 'M_User', 'USR', 'UserId', 'MASTER', 1, NULL), " &
            "('MBR', 'M_Member', 'MBR', 'MemberID', 'MASTER', 3, NULL), ('PRL', 'M_PriceList', 'PRL', '', 'MASTER', 4, NULL), ('UBR', 'M_UserBranch', 'UBR', '', 'MASTER', 5, NULL), " &
            "('IDT', 'I_ItemDetail', 'IDT', 'ItemId', 'TRANS', 6, NULL), ('TRF', 'T_Transfer', 'TRF', 'TransNo', 'TRANS', 7, NULL), ('TRD', 'T_TransferDetail', 'TRD', 'TransNo', 'TRANS', 8, NULL), " &
            "('POD', 'T_PODetail', 'POD', 'PONo', 'TRANS', 9, NULL), ('POH', 'T_PO', 'POH', 'PONo', 'TRANS', 10, NULL), ('BAD', 'T_DO', 'BAD', 'DONo', 'TRANS', 11, NULL)"))
        Assert.True(da_ExecSQL("INSERT INTO M_User (UserId, Username, UpdateDate) VALUES ('U1', 'Old', '2026-01-01'), ('U2', 'Keep', '2026-03-01') " &
            "INSERT INTO M_UserAccessGroup (UserId, AksesGroupCode) VALUES ('U1', 'OLD') INSERT INTO M_AksesGroup (AccessGroupID) VALUES ('STORE') " &
            "INSERT INTO M_Member (MemberID, GroupMemberID) VALUES ('M1', 'G1') INSERT INTO M_PriceList (SupplierID, ItemId, UpdateDate) VALUES ('S1', 'I1', '2026-01-01') " &
            "INSERT INTO M_UserBranch (UserId, BranchID) VALUES ('U9', 'B9') INSERT INTO I_ItemDetail (ItemId, BranchID, COGS, SellingPrice, UpdateDate) VALUES ('I1', 'B001', 5, 10, '2026-01-01') " &
            "INSERT INTO T_Transfer (TransNo, Remark) VALUES ('T1', 'old') INSERT INTO T_TransferDetail (TransNo, ItemID) VALUES ('T1', 'I1') " &
            "INSERT INTO T_PODetail (PONo, ItemID) VALUES ('PO1', 'I1') INSERT INTO T_PO (PONo, BranchID) VALUES ('PO0', 'B001')"))
        ' U1 Old, dated 2026-01-01, is replaced by the file's newer Ann, while U2 Keep, dated
        ' 2026-03-01, stays over the file's older Bob. The empty-key kinds lose their old rows, so
        ' U1,OLD and U9,B9 are gone, and UX is not kept. I1 keeps COGS 5 but takes price 12. PO0
        ' keeps B001 over the file's B9. T1,I1 and PO1,I1 are not doubled.
        Dim expected As String() = {"U1,Ann,2026-02-01;U2,Keep,2026-03-01;U3,Cid,2026-02-01", "U3,STORE", "M1,G2;M2,G1", "S1,I1,2026-02-01;S1,I2,2026-02-01", "U1,B001",
            "I1,5,12;I2,3,4", "T1,new;T2,new", "T1,I1;T2,I1", "PO1,I1;PO1,I2", "PO0,B001;PO1,B001"}
        Dim start As Date = Now.AddSeconds(-1)

        MakeImportFiles()
        form.ImportData()
        Assert.Equal(expected, ImportedQueries.Select(Function(q) Rows(q & " ORDER BY 1, 2")).ToArray())
        ' Only the failing BAD file and the unmapped XYZ file stay in Import; every other sheet
        ' and archive is removed.
        Assert.Equal({"HO_B001_BAD_0000000001.xls", "HO_XYZ_0000000001.xls"}, Names(ImportDir))
        Assert.InRange(Settings.LastImport, start, Now)

        ' The same files imported a second time leave every table as it was, so nothing is added
        ' twice.
        MakeImportFiles()
        form.ImportData()
        Assert.Equal(expected, ImportedQueries.Select(Function(q) Rows(q & " ORDER BY 1, 2")).ToArray())
    End Sub

End Class
