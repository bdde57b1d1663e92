''' <summary>
''' Checks what frmImEx_Load does as the program starts. It writes the connection string into the
''' settings, reads the branch from M_Branch, and shows the last upload and import dates. It ends
''' the program on a head-office database. It runs only the update scripts that come after the last
''' one recorded. Each test reaches the form through Started, so the load runs before every
''' assertion.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub Start_SavesConnectionAndReadsBranchAndShowsDates()
        ' Blanked first, so the assertion below shows the load wrote the string and did not find
        ' it left over.
        Settings.ConnectionString = ""
        Started()
        Assert.Equal("Persist Security Info=True;Data Source=127.0.0.1,14330;Initial Catalog=ImExStore;User ID=sa;Password=sa", Settings.ConnectionString)

        ' Deleted before the insert so a rerun does not fail on a row already there; the second
        ' Started then reads it.
        da_ExecSQL("DELETE FROM M_Branch WHERE BranchID = 'B001'")
        da_ExecSQL("INSERT INTO M_Branch (BranchID, BranchName) VALUES ('B001', 'Store One')")
        Dim form As frmImEx = Started()
        Assert.Equal("B001", PrivateField(form, "m_strBranchID"))
        Assert.Equal("Store One", PrivateField(form, "m_strBranchName"))
        ' Both dates are shown as dd MMM yyyy HH:mm:ss, so the text is compared in that same
        ' format.
        Assert.Equal(Format(Settings.LastUpload, "dd MMM yyyy HH:mm:ss"), form.txtLastUpload.Text)
        Assert.Equal(Format(Settings.LastImport, "dd MMM yyyy HH:mm:ss"), form.txtLastImport.Text)
    End Sub

    <Fact>
    Public Sub Start_ShowsTheDatesThatTheLastRunSaved()
        Dim saved As Date = #3/4/2025 5:06:07 AM#
        Settings.LastImport = saved
        ' Save then Reload, so the date shown comes from the stored settings and not only from
        ' memory.
        Settings.Save()
        Settings.Reload()
        Assert.Equal(Format(saved, "dd MMM yyyy HH:mm:ss"), Started().txtLastImport.Text)
    End Sub

    <Fact>
    Public Sub Start_RefusesAHeadOfficeDatabase()
        Started()
        ' With IS_HEAD_OFFICE at "1", the program run as its own process must end on its own
        ' within 30 seconds.
        SET_CONFIG_STR("IS_HEAD_OFFICE", "1")
        Try
            Assert.True(StartProgram().WaitForExit(30000))
        Finally
            ' Reset in Finally, so a failed wait does not leave every later start refused.
            SET_CONFIG_STR("IS_HEAD_OFFICE", "0")
        End Try
        Dim program As Process = StartProgram()
        ' With "0" it is still running after 15 seconds, and so it has to be killed.
        Assert.False(program.WaitForExit(15000))
        program.Kill()
    End Sub

    Private Shared Function StartProgram() As Process
        ' The program is run under mono from the test's base folder, with its path quoted.
        Return Process.Start(New ProcessStartInfo("mono", """" & BaseDir & "ImExStore.exe""") With {.UseShellExecute = False})
    End Function

    <Fact>
    Public Sub UpdateSQL_RunsLaterScriptsByBatchAndRecordsOnlyWhenAllRan()
        Dim form As frmImEx = Started()
        Dim dir As String = Path.Combine(BaseDir, "UpdateSQL")
        ' Any folder left from an earlier run is removed, so only the scripts written here are
        ' found.
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Try
            ' With LAST_UPD_SQL at 001_old.sql, only scripts whose names come after it should run.
            SET_CONFIG_STR("LAST_UPD_SQL", "001_old.sql")
            File.WriteAllText(Path.Combine(dir, "001_old.sql"), "INSERT INTO Config (Item, Value) VALUES ('UPD_OLD', '1')")
            ' The GO line splits the script into two batches, and both must run.
            File.WriteAllText(Path.Combine(dir, "002_new.sql"), "INSERT INTO Config (Item, Value) VALUES ('UPD_NEW1', '1')" & vbLf & "GO" & vbLf & "INSERT INTO Config (Item, Value) VALUES ('UPD_NEW2', '2')" & vbLf)
            Assert.True(CallPrivate(form, "Check_UpdateSQL"))
            ' Empty: the recorded script was skipped.
            Assert.Equal("", GET_CONFIG_STR("UPD_OLD"))
            Assert.Equal("2", GET_CONFIG_STR("UPD_NEW2"))
            ' The last script run is recorded once all of them ran.
            Assert.Equal("002_new.sql", GET_CONFIG_STR("LAST_UPD_SQL"))

            ' A script that fails makes the check return False, and the record stays at
            ' 002_new.sql.
            File.WriteAllText(Path.Combine(dir, "003_bad.sql"), "INSERT INTO NoSuchTable (a) VALUES (1)")
            Assert.False(CallPrivate(form, "Check_UpdateSQL"))
            Assert.Equal("002_new.sql", GET_CONFIG_STR("LAST_UPD_SQL"))
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
