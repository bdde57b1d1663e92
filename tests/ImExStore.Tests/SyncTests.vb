Imports System.Windows.Forms
Imports ImExStore.ServiceImEx
Imports OfficeOpenXml

''' <summary>
''' What joins the synchronization steps into the running program: the Synchronize Now button,
''' Timer1's two cycles, Timer2's ping with its backup, the shift closings sent to the partner, and
''' the tray.
''' </summary>
Public Class SyncTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test starts its own form and disposes of
    ''' it.
    ''' </summary>
    Private ReadOnly form As frmImEx = Started()

    ''' <summary>
    ''' The tray icon is taken down first: under Mono, disposing leaves it up with its balloons,
    ''' and its finalizer then fails once the display is gone.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.NotifyIcon1.Visible = False
        form.Dispose()
    End Sub

    ''' <summary>Now in whole seconds, as the database keeps a date.</summary>
    Private Shared Function Stamp() As Date
        Dim t As Date = Date.Now
        ' Drops the part below a second, as in 10:00:05.730 becoming 10:00:05.000, so dates read
        ' back from the database compare equal.
        Return t.AddTicks(-(t.Ticks Mod TimeSpan.TicksPerSecond))
    End Function

    ''' <summary>
    ''' Sets both counters, then runs one tick. The timer test shows the tick adds one to
    ''' m_intCount2 and, once that passes 600, runs its cycle and starts the count again at 1;
    ''' m_intCount goes back to 1 the same way from 1800.
    ''' </summary>
    Private Sub Tick(ByVal count2 As Integer, ByVal count As Integer)
        SetPrivateField(form, "m_intCount2", count2)
        SetPrivateField(form, "m_intCount", count)
        CallPrivate(form, "Timer1_Tick", form.Timer1, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A head-office purchase order for the branch, for the web-service import, and a posted sales
    ''' order of the branch, for its export.
    ''' </summary>
    Private Shared Sub WebServiceData(ByVal key As String)
        Dim po As POData = Fill(New POData, key, Stamp())
        ' BranchID is set by hand so that the branch takes this order as its own; Save writes
        ' POList.xml into the primary's folder.
        po.header.BranchID = "B001"
        Save(Primary, New POList With {.po = {po}})
        ' StsPosted = 1 makes the sales order due for the export.
        da_ExecSQL("INSERT INTO T_SO (SONo, BranchId, StsPosted) VALUES (" & modProcess.pc_StrToSQL(key) & ", 'B001', 1)")
    End Sub

    ''' <summary>
    ''' An own-use document with a stock movement (of its own id), in a table due for the file export.
    ''' </summary>
    Private Shared Sub DueForFileExport(ByVal key As String, ByVal movementId As Integer)
        ' Deleted first, so T_OwnUse has exactly one row in I_TableName.
        da_ExecSQL("DELETE FROM I_TableName WHERE TableName = 'T_OwnUse'")
        ' LastExport is long past, so the table is due for export on the next check.
        da_ExecSQL("INSERT INTO I_TableName (TableName, Name, KodeFileExport, FldNoTrans, LastExport, ScheduleExport, StsActive) VALUES ('T_OwnUse', 'Own Use', 'OWU', 'OwnUseNo', '1900-01-01 00:00:00', '1900-01-01 00:30:00', 1)")
        da_ExecSQL("INSERT INTO T_OwnUse (OwnUseNo, BranchID, StsPosted) VALUES (" & modProcess.pc_StrToSQL(key) & ", 'B001', 0)")
        ' The movement is posted and dated a minute ago, so it is in the past when the export
        ' runs.
        da_ExecSQL("INSERT INTO R_StockMovement (StockMovementID, BranchID, TransactionNo, TransactionDateTime, Posted) VALUES (" & movementId & ", 'B001', " & modProcess.pc_StrToSQL(key) & ", " & modProcess.pc_StrToSQL(Stamp().AddMinutes(-1)) & ", 1)")
    End Sub

    ''' <summary>
    ''' A head-office file of one member, as the head office writes one for the branch, in folder.
    ''' </summary>
    Private Shared Sub MemberFile(ByVal folder As String, ByVal name As String, ByVal member As String)
        ' Maps the file code MEM to the M_Member master table, as the import reads the code from
        ' the file name.
        da_ExecSQL("DELETE FROM I_ExpHOTableName WHERE KodeFileExport = 'MEM'")
        da_ExecSQL("INSERT INTO I_ExpHOTableName (KodeFileExport, TableName, Name, FldNoTrans, TypeExport, Priority) VALUES ('MEM', 'M_Member', 'Member', 'MemberID', 'MASTER', 1)")
        Using package As New ExcelPackage
            Dim sheet As ExcelWorksheet = package.Workbook.Worksheets.Add("M_Member")
            ' A header row of column names, then one member row, fills the 2 by 3 range A1:C2.
            sheet.Cells("A1:C2").LoadFromArrays({New Object() {"MemberID", "GroupMemberID", "UpdateDate"}, New Object() {member, "G1", Stamp().ToString("yyyy-MM-dd HH:mm:ss")}})
            package.SaveAs(New FileInfo(Path.Combine(folder, name)))
        End Using
    End Sub

    Private Shared Function Imported(ByVal member As String) As Integer
        ' Zero means not imported; one means imported once.
        Return CInt(Scalar("SELECT COUNT(*) FROM M_Member WHERE MemberID = " & modProcess.pc_StrToSQL(member)))
    End Function

    Private Shared Function Uploaded(ByVal key As String) As Boolean
        Dim fileNo As Object = Scalar("SELECT ExportedFileNo FROM T_OwnUse WHERE OwnUseNo = " & modProcess.pc_StrToSQL(key))
        ' True only when a file number was set, the archive reached the primary's upload folder,
        ' the local copy in Export is gone, and an upload time was recorded.
        Return fileNo IsNot Nothing AndAlso File.Exists(Path.Combine(Primary, "upload", fileNo & ".7z")) AndAlso
            Not File.Exists(Path.Combine(BaseDir, "Export", fileNo & ".7z")) AndAlso
            Scalar("SELECT UploadDateTime FROM T_OwnUse WHERE OwnUseNo = " & modProcess.pc_StrToSQL(key)) IsNot Nothing
    End Function

    <Fact>
    Public Sub SyncNow_RunsEveryStep_LogsAFailingOneAndGoesOn_GivesButtonAndTimerBack()
        WebServiceData("SYNC-1")
        ' A list the head office cannot read makes that one import fail.
        File.WriteAllText(Path.Combine(Primary, "SubRegionList.xml"), "not a list")
        ' Without a last export time, the stock on hand is due for export.
        modImEx.lastExportSOH = Nothing
        da_ExecSQL("INSERT INTO R_StockOnHand (StockOnHandID, BranchID, StockDate) VALUES (701, 'B001', " & modProcess.pc_StrToSQL(Today) & ")")
        MemberFile(Path.Combine(Primary, "download"), "HO_B001_MEM.xls", "M-SYNC")
        ' B001.txt lists what is waiting for the branch; after a download, its entry is taken out.
        File.WriteAllLines(Path.Combine(Primary, "download", "B001.txt"), {"HO_B001_MEM.xls"})
        DueForFileExport("OU-SYNC", 801)
        ' Only what is logged after this point is checked, through Substring.
        Dim logBefore As Integer = Logged().Length
        ' Timer1 has ticked before anyone can press the button.
        Tick(0, 0)
        Try
            CallPrivate(form, "btnSyncNow_Click", form.btnSyncNow, EventArgs.Empty)
        Finally
            ' The broken list is removed even if the click throws, so later tests can import it.
            File.Delete(Path.Combine(Primary, "SubRegionList.xml"))
        End Try

        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM T_PO WHERE PONo = 'SYNC-1'")))
        ' The confirmation that the head office received names the order that was imported.
        Assert.Contains("SYNC-1", Stored(Primary, "POList.confirmed"))
        Assert.Equal("WEBSERVICE", Scalar("SELECT ExportedFileNo FROM T_SO WHERE SONo = 'SYNC-1'"))
        Assert.Contains(">SYNC-1<", Stored(Primary, "SOList.xml"))
        Assert.Equal("WEBSERVICE", Scalar("SELECT ExportedFileNo FROM R_StockOnHand WHERE StockOnHandID = 701"))
        Assert.DoesNotContain("HO_B001_MEM.xls", Stored(Path.Combine(Primary, "download"), "B001.txt"))
        Assert.Equal(1, Imported("M-SYNC"))
        ' The downloaded file is imported and then removed from the local Import folder.
        Assert.False(File.Exists(Path.Combine(BaseDir, "Import", "HO_B001_MEM.xls")))
        Assert.True(Uploaded("OU-SYNC"))
        Dim log As String = Logged().Substring(logBefore)
        ' The failed import is logged under its own name, while the steps after it still ran, as
        ' the asserts above show.
        Assert.Contains("Import_M_SubRegion", log)
        Assert.DoesNotContain("stored procedure", log)
        ' Once the run ends, the button and Timer1 are given back.
        Assert.True(form.btnSyncNow.Enabled)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Timer1_On601stTick_SendsClosings_ImportsAndExports()
        WebServiceData("T600-1")
        da_ExecSQL("INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID, ClosingDate) VALUES ('B001', " & modProcess.pc_StrToSQL(Today) & ", 'T600-1', " & modProcess.pc_StrToSQL(Stamp()) & ")")
        ' The stock on hand is left to the button's test.
        modImEx.lastExportSOH = Date.Now
        ' What was sent before, so that only what this test adds is searched.
        Dim sent As String = Stored(Primary, "mppa.txt")
        ' From 599 the count reaches 600 and nothing is sent yet.
        Tick(599, 0)
        Assert.Equal(sent, Stored(Primary, "mppa.txt"))
        Assert.Equal(600, PrivateField(form, "m_intCount2"))

        ' The next tick passes 600, sends the closing, imports and exports, and sets the count
        ' back to 1.
        CallPrivate(form, "Timer1_Tick", form.Timer1, EventArgs.Empty)
        Assert.Contains("T600-1", Stored(Primary, "mppa.txt").Substring(sent.Length))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM T_PO WHERE PONo = 'T600-1'")))
        Assert.Equal("WEBSERVICE", Scalar("SELECT ExportedFileNo FROM T_SO WHERE SONo = 'T600-1'"))
        Assert.Equal(1, PrivateField(form, "m_intCount2"))
    End Sub

    <Fact>
    Public Sub Timer1_On1800thCount_ExportsAndRunsWhatIsDueByTheDatesShown()
        DueForFileExport("T1800-1", 802)
        ' One member file is already in the local Import folder; another waits in the download
        ' list.
        MemberFile(Path.Combine(BaseDir, "Import"), "HO_B001_MEM.xls", "M-1800")
        MemberFile(Path.Combine(Primary, "download"), "HO_B001_MEM2.xls", "M-1800-2")
        File.WriteAllLines(Path.Combine(Primary, "download", "B001.txt"), {"HO_B001_MEM2.xls"})
        ' Upload and import are an hour old, so both are due; the download is marked done just
        ' now, so it is not.
        Settings.LastUpload = Date.Now.AddHours(-1)
        Settings.LastImport = Date.Now.AddHours(-1)
        Settings.LastDownload = Date.Now
        Tick(0, 1800)

        Assert.True(Uploaded("T1800-1"))
        Assert.Equal(1, Imported("M-1800"))
        ' Because no download ran, MEM2 stays listed and its member is not imported.
        Assert.Contains("HO_B001_MEM2.xls", Stored(Path.Combine(Primary, "download"), "B001.txt"))
        Assert.Equal(0, Imported("M-1800-2"))
        Assert.Equal(1, PrivateField(form, "m_intCount"))
    End Sub

    Private Function Addresses() As String
        ' The three address fields the form is using, joined to compare with the settings.
        Return PrivateField(form, "HttpAddr") & " " & PrivateField(form, "HttpAddrDownload") & " " & PrivateField(form, "URLDelete")
    End Function

    <Fact>
    Public Sub Ping_ReportsVersions_KeepsPrimary_SwitchesToBackupAndBack()
        Dim backup As String = Environment.GetEnvironmentVariable("IMEX_HO2")
        ' The version is set so the ping can be seen to carry it.
        SET_CONFIG_STR("APP_VERSION", "POS-7")
        CallPrivate(form, "Timer2_Tick", form.Timer2, EventArgs.Empty)
        Assert.Contains("<BranchId>B001</BranchId>", Stored(Primary, "branchPing.xml"))
        Assert.Contains("<POSVer>POS-7</POSVer>", Stored(Primary, "branchPing.xml"))
        Assert.Contains("branchid=B001&posver=POS-7&imexver=2.0.38", Stored(Primary, "ping.txt"))
        ' After a good ping, the form keeps the primary addresses.
        Assert.Equal(Settings.HttpAddr & " " & Settings.HttpAddrDownload & " " & Settings.URLDelete, Addresses())

        ' A folder in the place of ping.txt makes the primary answer the ping with an error.
        Dim pingFile As String = Path.Combine(Primary, "ping.txt")
        File.Delete(pingFile)
        Directory.CreateDirectory(pingFile)
        Try
            CallPrivate(form, "Timer2_Tick", form.Timer2, EventArgs.Empty)
        Finally
            Directory.Delete(pingFile)
        End Try
        ' The failed ping was sent again to the backup, and the form switched to the second set of
        ' addresses.
        Assert.Contains("branchid=B001", Stored(backup, "ping.txt"))
        Assert.Equal(Settings.HttpAddr2 & " " & Settings.HttpAddrDownload2 & " " & Settings.URLDelete2, Addresses())

        ' The next ping that succeeds on the primary brings the first set back.
        CallPrivate(form, "Timer2_Tick", form.Timer2, EventArgs.Empty)
        Assert.Equal(Settings.HttpAddr & " " & Settings.HttpAddrDownload & " " & Settings.URLDelete, Addresses())
    End Sub

    <Fact>
    Public Sub Closings_KeptWhilePartnerFails_ThenSentOnce()
        Dim closing As Date = Stamp()
        ' MPPA_LAST_CLOSING keeps milliseconds, so the expected value is written with .fff.
        Dim first As String = closing.AddSeconds(-1).ToString("yyyy-MM-dd HH:mm:ss.fff")
        da_ExecSQL("INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID, ClosingDate) VALUES ('B001', " & modProcess.pc_StrToSQL(Today) & ", 'MPPA-1', " & modProcess.pc_StrToSQL(closing.AddSeconds(-1)) & ")")
        Dim sent As String = Stored(Primary, "mppa.txt")
        Dim logBefore As Integer = Logged().Length
        ' While mppa.fail exists in the primary's folder, the partner fails the send.
        File.WriteAllText(Path.Combine(Primary, "mppa.fail"), "")
        Try
            clsMPPA.mppaSendClosing("B001")
        Finally
            File.Delete(Path.Combine(Primary, "mppa.fail"))
        End Try
        ' Nothing was appended, the failure was logged, and the last closing was not moved, so the
        ' closing is kept.
        Assert.Equal(sent, Stored(Primary, "mppa.txt"))
        Assert.Contains("mppaSendClosing", Logged().Substring(logBefore))
        Assert.NotEqual(first, GET_CONFIG_STR("MPPA_LAST_CLOSING"))

        ' With the partner working again, the kept closing is sent and its time is recorded.
        clsMPPA.mppaSendClosing("B001")
        Assert.Contains("""ShiftID"":""MPPA-1""", Stored(Primary, "mppa.txt").Substring(sent.Length))
        Assert.Equal(first, GET_CONFIG_STR("MPPA_LAST_CLOSING"))

        sent = Stored(Primary, "mppa.txt")
        ' A second closing one second after the first one.
        da_ExecSQL("INSERT INTO T_Shift (BranchID, ShiftDate, ShiftID, ClosingDate) VALUES ('B001', " & modProcess.pc_StrToSQL(Today) & ", 'MPPA-2', " & modProcess.pc_StrToSQL(closing) & ")")
        clsMPPA.mppaSendClosing("B001")
        Dim lastSent As String = Stored(Primary, "mppa.txt").Substring(sent.Length)
        Assert.Contains("MPPA-2", lastSent)
        ' Only closings after the recorded time are sent, so MPPA-1 goes just once.
        Assert.DoesNotContain("MPPA-1", lastSent)
    End Sub

    <Fact>
    Public Sub Tray_CloseWhileMinimizedEnds_DoubleClickShows_CloseWhileShownHides()
        ' Started as the program starts: minimized, in the tray.
        Dim closing As New FormClosingEventArgs(CloseReason.UserClosing, False)
        ' Closing while minimized in the tray is not cancelled, so the program ends.
        CallPrivate(form, "frmImEx_FormClosing", form, closing)
        Assert.False(closing.Cancel)

        ' A double-click on the tray icon shows the form in its normal size.
        CallPrivate(form, "NotifyIcon1_MouseDoubleClick", form.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(form.Visible)
        Assert.Equal(FormWindowState.Normal, form.WindowState)

        closing = New FormClosingEventArgs(CloseReason.UserClosing, False)
        CallPrivate(form, "frmImEx_FormClosing", form, closing)
        ' Closing while the form is shown is cancelled and only hides the form.
        Assert.True(closing.Cancel)
        Assert.False(form.Visible)
    End Sub

End Class
