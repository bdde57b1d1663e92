Imports System.Net
Imports Newtonsoft.Json

Public Class clsMPPA

    ' Config item that keeps the ClosingDate of the last closing sent.
    Private Const LAST_CLOSING_ITEM As String = "MPPA_LAST_CLOSING"

    ''' <summary>
    ''' Sends the branch's shift closings made since the last one sent to the partner, as JSON in
    ''' one POST to URLMPPA. The last ClosingDate is recorded only when the post succeeded.
    ''' </summary>
    Public Shared Sub mppaSendClosing(ByVal branchId As String)
        If My.Settings.URLMPPA = "" Then Exit Sub
        Try
            Dim strLast As String = GET_CONFIG_STR(LAST_CLOSING_ITEM)
            Dim dtLast As Date = If(strLast = "", New Date(1900, 1, 1), CDate(strLast))
            Dim dtShift As New DataTable
            Using objConn As New SqlClient.SqlConnection(My.Settings.ConnectionString)
                Dim objCmd As New SqlClient.SqlCommand("SELECT * FROM T_Shift WHERE BranchID = @BranchID AND ClosingDate > @LastClosing ORDER BY ClosingDate", objConn)
                objCmd.Parameters.AddWithValue("@BranchID", branchId)
                objCmd.Parameters.AddWithValue("@LastClosing", dtLast)
                Dim objData As New SqlClient.SqlDataAdapter(objCmd)
                objData.Fill(dtShift)
            End Using
            If dtShift.Rows.Count = 0 Then Exit Sub

            Using client As New WebClient()
                client.Headers(HttpRequestHeader.ContentType) = "application/json"
                client.UploadString(My.Settings.URLMPPA, "POST", JsonConvert.SerializeObject(dtShift))
            End Using
            SET_CONFIG_STR(LAST_CLOSING_ITEM, CDate(dtShift.Rows(dtShift.Rows.Count - 1)("ClosingDate")).ToString("yyyy-MM-dd HH:mm:ss.fff"))
        Catch ex As Exception
            ErrLog(ex.Message, "mppaSendClosing")
        End Try
    End Sub

End Class
