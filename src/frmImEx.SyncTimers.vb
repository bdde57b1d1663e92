' Runs the branch's data synchronisation from a button and two timers. The button and Timer1 call
' the same import, export, stored-procedure, download and upload steps, and each step sits in its
' own Try so a failure is logged and the next step still runs. Timer1 keeps two tick counters in
' form fields: one for the heavier cycle and one for the schedule-driven file steps. Timer2
' reports this machine's identity and versions to the service and then picks which configured set
' of server addresses the form uses.
Imports System.Xml.Serialization
Imports System.Net
Imports System.Management
Imports System.Security.Cryptography
Imports System.Threading
Imports Newtonsoft.Json
Imports ImExStore.ServiceImEx

Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole sync once, straight away. The timer and the button are switched off first so
    ''' a Timer1 tick cannot start the same steps while this run is in progress.
    ''' </summary>
    Private Sub btnSyncNow_Click(sender As Object, e As EventArgs) Handles btnSyncNow.Click
        Timer1.Enabled = False
        btnSyncNow.Enabled = False

        Try
            NotifyIcon1.ShowBalloonTip(1000, "Import Data .....", "Importing data via web service...", ToolTipIcon.Info)
            modImEx.imex_Import(m_strBranchID, PBLoading, chkSyncAll.Checked)
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "imex_Import")
        End Try

        Try
            NotifyIcon1.ShowBalloonTip(1000, "Export Data .....", "Export data via web service...", ToolTipIcon.Info)
            modImEx.imex_Export(m_strBranchID, PBLoading)
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "imex_Export")
        End Try

        Try
            NotifyIcon1.ShowBalloonTip(1000, "Export Data .....", "Export data via web service...", ToolTipIcon.Info)
            modImEx.imex_ExportSOH(m_strBranchID, PBLoading)
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "imex_ExportSOH")
        End Try

        ' MappingItemBranch and ApplyPriceChange2 share one Try, so if the first procedure throws,
        ' the price change is skipped for this run.
        Try
            Try
                modDataAccess.da_ExecSQL2("exec MappingItemBranch " & modProcess.pc_StrToSQL(m_strBranchID))
                modDataAccess.da_ExecSQL2("exec ApplyPriceChange2")
            Catch ex As Exception
                modLog.ErrLog(ex.Message, "MappingItemBranch / ApplyPriceChange")
            End Try
        Catch ex As Exception
        End Try

        Try
            DownloadData()
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "DownloadData")
        End Try

        Try
            ImportData()
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "ImportData")
        End Try

        Try
            ExportData()
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "ExportData")
        End Try

        Try
            UploadData()
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "UploadData")
        End Try

        Try
            modDataAccess.da_ExecSQL2("exec MappingZoneBranch " & modProcess.pc_StrToSQL(m_strBranchID))
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "MappingZoneBranch")
        End Try

        btnSyncNow.Enabled = True
        Timer1.Enabled = True

        ' Clearing the box makes a full sync apply to a single run. It is cleared here whether or
        ' not the import succeeded.
        chkSyncAll.Checked = False
    End Sub

    ''' <summary>
    ''' Counts ticks and only does work on some of them. Both counters are checked with &gt;= and
    ''' then reset to 0 before the increment below, so after a run the counter reads 1. For example,
    ''' m_intCount2 then reaches 600 on the 600th tick after the run, so the heavy block runs on
    ''' every 600th tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick


        Timer1.Enabled = False

        btnSyncNow.Enabled = False

        ' Read once, so every schedule comparison in this tick measures against the same instant.
        m_dtTime = Now

        Try

            If m_intCount2 >= 600 Then
                m_intCount2 = 0


                ' This call is outside any inner Try. If it throws, the rest of the block is
                ' skipped for this cycle and the error is logged as "Timer1".
                clsMPPA.mppaSendClosing(m_strBranchID)

                Try

                    modDataAccess.da_ExecSQL2("exec PostWMS " & modProcess.pc_StrToSQL(m_strBranchID))
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "PostWMS")
                End Try

                Try
                    modDataAccess.da_ExecSQL2("exec MappingZoneBranch " & modProcess.pc_StrToSQL(m_strBranchID))
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "MappingZoneBranch")
                End Try


                '*** CREATE AUTO PBBRANCH
                Try
                    modDataAccess.da_ExecSQL2("exec CreateAutoPBBranch2 " & modProcess.pc_StrToSQL(m_strBranchID))
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "CreateAutoPBBranch2")
                End Try

                Try
                    ' approve autopb
                    modDataAccess.da_ExecSQL2("exec ApproveAutoPBBranch2 " & modProcess.pc_StrToSQL(m_strBranchID))
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "ApproveAutoPBBranch2")
                End Try

                Try
                    NotifyIcon1.ShowBalloonTip(1000, "Import Data .....", "Importing data via web service...", ToolTipIcon.Info)
                    modImEx.imex_Import(m_strBranchID, PBLoading, chkSyncAll.Checked)
                    ' Cleared only after the import returns. If the import throws, the box stays
                    ' checked and the next cycle tries the full import again.
                    chkSyncAll.Checked = False
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "imex_Import")
                End Try

                Try
                    NotifyIcon1.ShowBalloonTip(1000, "Export Data .....", "Export data via web service...", ToolTipIcon.Info)
                    modImEx.imex_Export(m_strBranchID, PBLoading)
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "imex_Export")
                End Try

                Try
                    modImEx.imex_ExportSOH(m_strBranchID, PBLoading)
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "imex_ExportSOH")
                End Try

                ' This call is not wrapped on its own, so an error here also skips the item
                ' mapping and price change that follow.
                LoadData()


                Try
                    modDataAccess.da_ExecSQL2("exec MappingItemBranch " & modProcess.pc_StrToSQL(m_strBranchID))
                    modDataAccess.da_ExecSQL2("exec ApplyPriceChange2")
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "MappingItemBranch / ApplyPriceChange")
                End Try
            End If

        Catch ex As Exception
            modLog.ErrLog(ex.Message, "Timer1")
        End Try
        ' This sits outside the Try, so the counter advances even on a tick where a step failed.
        m_intCount2 = m_intCount2 + 1

        Try
            ' Every 1800th tick, runs the export and then checks the upload, download and import
            ' schedules in that order.
            If m_intCount >= 1800 Then

                m_intCount = 0


                Try
                    ExportData()
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "ExportData")
                End Try


                Try
                    ' The schedule time is read as a duration: an upload schedule of 01:30 means
                    ' run once 90 minutes have passed since the time in txtLastUpload. If that
                    ' text is not a date, CDate throws and only this step is skipped and logged.
                    If DateDiff(DateInterval.Minute, CDate(txtLastUpload.Text), m_dtTime) >= m_dtScheduleUpload.Hour * 60 + m_dtScheduleUpload.Minute Then
                        ' Blocks the UI thread for one second before the step starts.
                        Thread.Sleep(1000)
                        UploadData()
                    End If
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "UploadData")
                End Try

                Try
                    ' This uses the same duration rule as the upload, measured from
                    ' txtLastDownload.
                    If DateDiff(DateInterval.Minute, CDate(txtLastDownload.Text), m_dtTime) >= m_dtScheduleDownload.Hour * 60 + m_dtScheduleDownload.Minute Then
                        Thread.Sleep(1000)
                        DownloadData()
                    End If
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "DownloadData")
                End Try

                Try
                    ' This uses the same duration rule again, measured from txtLastImport.
                    If DateDiff(DateInterval.Minute, CDate(txtLastImport.Text), m_dtTime) >= m_dtScheduleImport.Hour * 60 + m_dtScheduleImport.Minute Then
                        Thread.Sleep(1000)
                        ImportData()

                    End If
                Catch ex As Exception
                    modLog.ErrLog(ex.Message, "ImportData")
                End Try

            End If
        Catch
        End Try
        ' Advances even when the block threw, because the empty Catch above swallows the error.
        m_intCount = m_intCount + 1

        ' The button and timer are switched back on only here, after both blocks have finished.
        btnSyncNow.Enabled = True
        Timer1.Enabled = True
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' The first tick uses the designer's interval. Every later tick fires 10 × 60 × 1000 =
        ' 600000 ms apart.
        Timer2.Interval = 10 * 60 * 1000
        Dim tvID As String = ""
        Try
            ' Looks for a ClientID value, first under the unversioned key, then under the Version4
            ' to Version10 keys, then under the same keys beneath Wow6432Node. It stops at the
            ' first value that is not empty. If none is found, tvID stays empty.
            tvID = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TeamViewer", "ClientID", "")
            If tvID = "" Then
                For i As Integer = 4 To 10
                    tvID = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\TeamViewer\Version" & i, "ClientID", "")
                    If tvID <> "" Then Exit For
                Next

            End If

            If tvID = "" Then '64bit
                For i As Integer = 4 To 10
                    tvID = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\TeamViewer\Version" & i, "ClientID", "")
                    If tvID <> "" Then Exit For
                Next

            End If
        Catch
        End Try

        Dim serialno As String = ""
        Try
            Dim _Mc As New ManagementClass("Win32_Bios")
            Dim _Moc As ManagementObjectCollection = _Mc.GetInstances()
            ' If WMI returns several BIOS instances, the serial number from the last one is kept.
            For Each _Mo As ManagementObject In _Moc
                serialno = _Mo.Properties("Serialnumber").Value.ToString().Trim()
            Next
        Catch
        End Try

        Try
            ' The SOAP ping is sent whatever the HTTP pings below return. If it fails, the error
            ' is ignored.
            Dim SvcImex As New ServiceImExSoapClient()

            Dim pingx As New PingData
            pingx.ping = New X_BranchPing2
            pingx.device = New X_Device


            pingx.ping.BranchId = m_strBranchID
            pingx.ping.POSVer = modDataAccess.GET_CONFIG_STR("APP_VERSION")
            pingx.ping.ImExVer = imexVersion
            pingx.ping.UpdSQL = modDataAccess.GET_CONFIG_STR("LAST_UPD_SQL")
            pingx.ping.LAST_BACKUP_FD = modDataAccess.GET_CONFIG_STR("LAST_BACKUP_FD")
            pingx.ping.LAST_BACKUP_LOCAL = modDataAccess.GET_CONFIG_STR("LAST_BACKUP_LOCAL")

            pingx.device.SerialNo = serialno
            pingx.device.BranchID = m_strBranchID
            pingx.device.TVID = tvID

            SvcImex.branchPing(pingx)
            SvcImex.Close()


        Catch
        End Try

        ' The query string is built separately from the SOAP message. It repeats the branch and
        ' version fields and adds tvid and sn.
        Dim strPing As String = "branchid=" & m_strBranchID & "&posver=" & modDataAccess.GET_CONFIG_STR("APP_VERSION") & "&imexver=" & imexVersion & "&updsql=" & modDataAccess.GET_CONFIG_STR("LAST_UPD_SQL") & "&tvid=" & tvID & "&sn=" & serialno


        Try
            Dim text As String
            Dim myWebClient = New WebClient()
            text = myWebClient.DownloadString(My.Settings.URLPing & strPing)
            ' The reply must match this exact JSON text. If it does, the primary address set is
            ' used and the secondary ping is not sent.
            If text = "{""Result"":1}" Then
                HttpAddr = My.Settings.HttpAddr
                HttpAddrDownload = My.Settings.HttpAddrDownload
                URLDelete = My.Settings.URLDelete
                Exit Sub
            End If
        Catch
        End Try

        Try
            Dim text As String
            Dim myWebClient = New WebClient()
            ' Reached only when the primary ping failed or replied with anything else. If this
            ' ping also fails, HttpAddr, HttpAddrDownload and URLDelete keep their earlier values.
            text = myWebClient.DownloadString(My.Settings.URLPing2 & strPing)
            If text = "{""Result"":1}" Then
                HttpAddr = My.Settings.HttpAddr2
                HttpAddrDownload = My.Settings.HttpAddrDownload2
                URLDelete = My.Settings.URLDelete2
                Exit Sub
            End If
        Catch
        End Try
    End Sub
End Class
