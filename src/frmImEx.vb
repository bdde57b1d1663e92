' Runs a tray-resident data synchronisation window for a point-of-sale database. On load it allows
' only one running instance, validates and stores the database connection, exits on a head-office
' install, and applies pending SQL update scripts. It then reads the branch registration and shows
' the last export and import times before the timer is enabled. FinalizeExport compresses a
' finished workbook into the Export folder with 7za.exe and removes the source file. Closing the
' window while it is not minimized only hides it back to the tray.
Imports System
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data
Imports Newtonsoft.Json

Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImEx
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImEx))
        Me.PBLoading = New System.Windows.Forms.ProgressBar()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.txtLastImport = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLastUpload = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.btnSyncNow = New System.Windows.Forms.Button()
        Me.txtLastDownload = New System.Windows.Forms.TextBox()
        Me.chkSyncAll = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'PBLoading
        '
        Me.PBLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBLoading.Location = New System.Drawing.Point(12, 108)
        Me.PBLoading.Name = "PBLoading"
        Me.PBLoading.Size = New System.Drawing.Size(589, 40)
        Me.PBLoading.TabIndex = 4
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLoading.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLoading.Location = New System.Drawing.Point(12, 70)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(589, 35)
        Me.lblLoading.TabIndex = 3
        Me.lblLoading.Text = "Ready"
        '
        'txtLastImport
        '
        Me.txtLastImport.BackColor = System.Drawing.Color.Gainsboro
        Me.txtLastImport.Location = New System.Drawing.Point(79, 38)
        Me.txtLastImport.Name = "txtLastImport"
        Me.txtLastImport.ReadOnly = True
        Me.txtLastImport.Size = New System.Drawing.Size(297, 20)
        Me.txtLastImport.TabIndex = 1
        Me.txtLastImport.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 137
        Me.Label3.Text = "Last Import"
        '
        'txtLastUpload
        '
        Me.txtLastUpload.BackColor = System.Drawing.Color.Gainsboro
        Me.txtLastUpload.Location = New System.Drawing.Point(79, 12)
        Me.txtLastUpload.Name = "txtLastUpload"
        Me.txtLastUpload.ReadOnly = True
        Me.txtLastUpload.Size = New System.Drawing.Size(297, 20)
        Me.txtLastUpload.TabIndex = 0
        Me.txtLastUpload.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Last Export"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "ImEx - BrightPOS Data Sychronization"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'btnSyncNow
        '
        Me.btnSyncNow.Location = New System.Drawing.Point(382, 10)
        Me.btnSyncNow.Name = "btnSyncNow"
        Me.btnSyncNow.Size = New System.Drawing.Size(219, 48)
        Me.btnSyncNow.TabIndex = 2
        Me.btnSyncNow.Text = "Synchronize Now!"
        Me.btnSyncNow.UseVisualStyleBackColor = True
        '
        'txtLastDownload
        '
        Me.txtLastDownload.BackColor = System.Drawing.Color.Gainsboro
        Me.txtLastDownload.Location = New System.Drawing.Point(171, 82)
        Me.txtLastDownload.Name = "txtLastDownload"
        Me.txtLastDownload.ReadOnly = True
        Me.txtLastDownload.Size = New System.Drawing.Size(205, 20)
        Me.txtLastDownload.TabIndex = 136
        Me.txtLastDownload.TabStop = False
        Me.txtLastDownload.Visible = False
        '
        'chkSyncAll
        '
        Me.chkSyncAll.AutoSize = True
        Me.chkSyncAll.Location = New System.Drawing.Point(556, 27)
        Me.chkSyncAll.Name = "chkSyncAll"
        Me.chkSyncAll.Size = New System.Drawing.Size(45, 17)
        Me.chkSyncAll.TabIndex = 138
        Me.chkSyncAll.Text = "ALL"
        Me.chkSyncAll.UseVisualStyleBackColor = True
        Me.chkSyncAll.Visible = False
        '
        'frmImEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 160)
        Me.Controls.Add(Me.chkSyncAll)
        Me.Controls.Add(Me.btnSyncNow)
        Me.Controls.Add(Me.txtLastImport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLastDownload)
        Me.Controls.Add(Me.txtLastUpload)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PBLoading)
        Me.Controls.Add(Me.lblLoading)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImEx"
        Me.ShowInTaskbar = False
        Me.Text = "ImEx - BrightPOS Data Sychronization"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PBLoading As System.Windows.Forms.ProgressBar
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents txtLastImport As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLastUpload As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents btnSyncNow As System.Windows.Forms.Button
    Friend WithEvents txtLastDownload As System.Windows.Forms.TextBox
    Friend WithEvents chkSyncAll As System.Windows.Forms.CheckBox

#Region "Deklarasi"

    Private m_intCount As Integer
    Private m_intCount2 As Integer
    Private m_strFolderExport As String
    Private m_strFolderImport As String
    Private m_dtTime As Date

    Private m_strBranchID As String = ""
    Private m_strBranchName As String = ""

    ''' <summary>
    ''' These schedule fields start at 00:30 on 1900-01-01, converted from the literal string when
    ''' the form is constructed.
    ''' </summary>
    Private m_dtScheduleUpload As Date = "1900-01-01 00:30:00"
    Private m_dtScheduleDownload As Date = "1900-01-01 00:30:00"
    Private m_dtScheduleImport As Date = "1900-01-01 00:30:00"

    ''' <summary>
    ''' Appended to the window title in frmImEx_Load.
    ''' </summary>
    Private imexVersion = "2.0.38"
    Private HttpAddr As String = My.Settings.HttpAddr
    Private HttpAddrDownload As String = My.Settings.HttpAddrDownload
    Private URLDelete As String = My.Settings.URLDelete
#End Region

#Region "Function"

    ''' <summary>
    ''' Returns False straight away on a head office, when a batch fails, or on any exception.
    ''' Otherwise it returns True, including when the UpdateSQL folder is missing or empty.
    ''' </summary>
    Private Function Check_UpdateSQL() As Boolean
        If GET_CONFIG_STR("IS_HEAD_OFFICE") = "1" Then Return False
        Dim strLastSQL As String = GET_CONFIG_STR("LAST_UPD_SQL")
        Try
            Dim updir = AppDomain.CurrentDomain.BaseDirectory + "\UpdateSQL"
            If Directory.Exists(updir) Then
                Dim str As String, strS() As String, s As String, arr As String()
                arr = Directory.GetFiles(updir, "*.sql")
                If arr.Length > 0 Then
                    ' Sorting by full path puts the scripts in name order, so they run in
                    ' sequence, for example 001.sql before 002.sql.
                    Array.Sort(arr)
                    For Each st As String In arr

                        str = Path.GetFileName(st)
                        ' A script runs only if its file name sorts after the last recorded one.
                        ' With LAST_UPD_SQL at 001.sql, only 002.sql and later files run.
                        If str > strLastSQL Then
                            ' Each script is split into batches on lines that hold only GO, with
                            ' optional surrounding whitespace, because each batch is executed as a
                            ' separate statement.
                            strS = Regex.Split(My.Computer.FileSystem.ReadAllText(st), "^\s*GO\s*$", RegexOptions.Multiline)
                            For Each s In strS
                                ' Returning here skips SET_CONFIG_STR. Any files already applied
                                ' in this run stay unrecorded and are attempted again on the next
                                ' start.
                                If Not da_ExecSQLNoTrans(s) Then Return False
                            Next
                            strLastSQL = str
                        End If
                    Next
                    ' Saves the name of the last file applied, so finished scripts are not run
                    ' again.
                    SET_CONFIG_STR("LAST_UPD_SQL", strLastSQL)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub frmImEx_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing a visible window only hides it and leaves the tray icon to restore it. Once the
        ' window is minimized, the close goes ahead.
        If Me.WindowState <> FormWindowState.Minimized Then
            e.Cancel = True 'this cancels the close event.
            Me.Hide() 'hides app
            Me.WindowState = FormWindowState.Minimized

        End If
    End Sub

    Private Sub frmImEx_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' Another process with the same name means an instance is already running, so this one
            ' quits.
            If Diagnostics.Process.GetProcessesByName( _
                Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
                Application.Exit()
                Exit Sub
            End If

            ' EPPlus.dll is moved in from the Updates folder only when no copy sits beside the
            ' executable yet, so an existing library is never overwritten.
            If System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Updates\EPPlus.dll") And Not System.IO.File.Exists(AppDomain.CurrentDomain.BaseDirectory & "EPPlus.dll") Then _
             My.Computer.FileSystem.MoveFile(AppDomain.CurrentDomain.BaseDirectory & "Updates\EPPlus.dll", AppDomain.CurrentDomain.BaseDirectory & "EPPlus.dll")

            m_strFolderExport = AppDomain.CurrentDomain.BaseDirectory & "Export" & Path.DirectorySeparatorChar
            m_strFolderImport = AppDomain.CurrentDomain.BaseDirectory & "Import" & Path.DirectorySeparatorChar


            ' Fixes the culture to en-US so later date parsing and formatting do not depend on
            ' machine settings.
            Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            m_intCount = 0

            txtLastUpload.Text = ""


            ' Keeps Timer1 from ticking until setup has finished. It is enabled again after
            ' LoadData.
            Timer1.Enabled = False

            Me.Text = Me.Text & " Ver " & imexVersion

            Dim server As String, user As String, pasw As String, database As String, secure As Integer
            server = "" : user = "" : pasw = "" : database = ""
            ' The connection parts are passed ByRef and filled from the connection file. The
            ' connection is tested before the string is saved to settings, and End stops the
            ' process on either failure.
            If Not da_CheckConnFile(server, user, pasw, database, secure) Then
                MsgBox("File Connection Not Found" & Chr(13) & "Please Check Your Bright POS Connection File", vbCritical, "Set Connection")
                End
            Else
                Dim strConnectionNew As String = da_GetConnString(server, user, pasw, database, secure)
                If Not da_TestConnection(strConnectionNew, True) Then
                    MsgBox("Invalid Connection" & Chr(13) & "Please Check Your Bright POS Connection File", vbCritical, "Set Connection")
                    End
                Else
                    My.Settings.ConnectionString = strConnectionNew
                    My.Settings.Save()
                End If
            End If

            Dim IS_HEAD_OFFICE_SQL = "SELECT Value FROM Config WHERE Item = " & pc_StrToSQL("IS_HEAD_OFFICE")
            Dim ds As DataSet = da_GetDS(IS_HEAD_OFFICE_SQL)
            If ds.Tables(0).Rows.Count > 0 Then
                ' A head-office database ends the program here, before any update scripts run.
                If ds.Tables(0).Rows(0)("Value") = 1 Then End
            End If

            Check_UpdateSQL()

            Try
                ' The first line of Register.dat is decrypted into the branch id, which is then
                ' used to look up the branch name. Any failure here is ignored, leaving both
                ' values as they were initialised.
                If File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Register.dat") Then
                    Dim objReader As StreamReader
                    objReader = File.OpenText(AppDomain.CurrentDomain.BaseDirectory & "Register.dat")

                    m_strBranchID = pc_Decryption(objReader.ReadLine)
                    m_strBranchName = da_GetDS("SELECT * FROM M_Branch WHERE BranchId = " & pc_StrToSQL(m_strBranchID)).Tables(0).Rows(0)("BranchName")

                    My.Settings.Save()
                End If
            Catch ex As Exception

            End Try

            Thread.Sleep(1500)
            LoadData()
            Timer1.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Public Sub LoadData()
        Dim savedCulture As System.Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

        ' Stored timestamps later than the current time are reset to Now before display, so a
        ' clock moved backwards cannot leave a future time showing.
        If CDate(My.Settings.LastUpload) > Now Then
            My.Settings.LastUpload = Now
        End If
        If CDate(My.Settings.LastDownload) > Now Then
            My.Settings.LastDownload = Now
        End If
        If CDate(My.Settings.LastImport) > Now Then
            My.Settings.LastImport = Now
        End If

        txtLastUpload.Text = Format(CDate(My.Settings.LastUpload), "dd MMM yyyy HH:mm:ss")
        txtLastDownload.Text = Format(CDate(My.Settings.LastDownload), "dd MMM yyyy HH:mm:ss")
        txtLastImport.Text = Format(CDate(My.Settings.LastImport), "dd MMM yyyy HH:mm:ss")

        ' Restores the caller's culture, which was changed only to parse and format the stored
        ' dates.
        Thread.CurrentThread.CurrentCulture = savedCulture

    End Sub

    ''' <summary>
    ''' strfilename is the archive name without extension and strfilenamePath is the full path of
    ''' the workbook. For example, Sales produces Export\Sales.7z.
    ''' </summary>
    Public Sub FinalizeExport(ByVal strfilename As String, ByVal strfilenamePath As String)
        ' The workbook is opened and released outside the Try, so an error reading it reaches the
        ' caller instead of the log.
        Dim ep As New OfficeOpenXml.ExcelPackage(New FileInfo(strfilenamePath))
        Dim _excelWorkSheet As OfficeOpenXml.ExcelWorksheet
        Dim _excelWorkBook As OfficeOpenXml.ExcelWorkbook
        If Not IsNothing(ep) Then
            _excelWorkBook = ep.Workbook
            _excelWorkSheet = _excelWorkBook.Worksheets(1)
        End If
        ep.Dispose()

        Try

            Dim pathoutput As String = m_strFolderExport + strfilename & ".7z"

            Dim processInfo As New ProcessStartInfo
            Dim proc As New Process

            With processInfo
                .UseShellExecute = True
                .FileName = AppDomain.CurrentDomain.BaseDirectory & "7za.exe"
                ' The 7-Zip "a" command adds the file to the archive, and -y answers yes to any
                ' prompt. Both paths are quoted so spaces are handled.
                .Arguments = " a -y """ & pathoutput & """ """ & strfilenamePath & """"
                .WindowStyle = ProcessWindowStyle.Hidden
            End With

            proc = Process.Start(processInfo)
            ' Waiting for 7za.exe to exit ensures the archive is complete before the existence
            ' check below.
            proc.WaitForExit()
            proc.Dispose()
            Threading.Thread.Sleep(500)


            ' The source workbook is deleted only when both the archive and the source exist, so a
            ' failed compression keeps the original.
            If System.IO.File.Exists(pathoutput) And System.IO.File.Exists(strfilenamePath) Then
                My.Computer.FileSystem.DeleteFile(strfilenamePath)
            End If
        Catch ex As Exception
            modLog.ErrLog(ex.Message, "FinalizeExport")
        End Try

    End Sub

#End Region


End Class
