''' <summary>
''' State that the forms share: the progress counters, the search keyword, the print SQL, the
''' list-edit flags, the picked inspection report and the FTP settings.
''' </summary>
Public Module 全域變數
    Public 資料數 As Integer = 0
    Public 最終數 As Integer = 0
    Public PA As String = ""
    Public 列印用SQL As String = ""
    Public 樣品備註 As String = ""
    Public 季節清單修改 As Boolean
    Public 國家清單修改 As Boolean
    Public PURPOSE清單修改 As Boolean
    Public 顏色清單修改 As Boolean
    Public 客戶清單修改 As Boolean
    Public 部件清單修改 As Boolean
    Public 驗貨報告 As Object
    Public FTP實體位置 As String = My.Settings.FTP實體位置
    ''' <summary>The attachment folder's address (FTP位置) split at "/": FTP位置段(1) is the folder; FTP網址 is its ftp:// URL.</summary>
    Public FTP位置段 As String() = Split(My.Settings.FTP位置, "/")
    Public FTP網址 As String = "ftp://" & My.Settings.FTP位置 & "/"
    Public FTP帳號 As String = My.Settings.FTP帳號
    Public FTP密碼 As String = My.Settings.FTP密碼

    Public Class 主畫面
        ''' <summary>Advances JALRORIA's progress bar by one step of 10000 / 資料數, up to 10000.</summary>
        Public Shared Sub 進度條()
            Dim 平均數 As Integer = 10000 / 資料數
            最終數 += 平均數
            If 最終數 > 10000 Then 最終數 = 10000
            My.Forms.JALRORIA.ToolStripProgressBar1.Value = 最終數
        End Sub
    End Class
End Module
