Imports Microsoft.Office.Interop

Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As New DataGridView
    Friend WithEvents DataGridView3 As New DataGridView
    Friend WithEvents DataGridView4 As New DataGridView
    Friend WithEvents DataGridView5 As New DataGridView
    Friend WithEvents DataGridView6 As New DataGridView
    Friend WithEvents DataGridView7 As New DataGridView
    Friend WithEvents DataGridView8 As New DataGridView
    Friend WithEvents Button1 As New Button
    Dim xlApp As Excel.Application
    Dim xlBook As Excel.Workbook
    ''' <summary>The purpose (狀態) whose sample lines are shown, set by the menu item that opens the form.</summary>
    Public 用途 As String = ""

    Public Sub New()
        PictureBox2 = New PictureBox
        樣品進度表資料.版面(Me, DataGridView1, {DataGridView3, DataGridView4, DataGridView5, DataGridView6, DataGridView7, DataGridView8}, PictureBox2, Button1)
        ' Taken before the window exists as well as in Load: under Mono, setting it once the window
        ' exists hangs while another MDI child is maximised.
        Me.MdiParent = JALRORIA
    End Sub

    Private Sub 樣品進度表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = JALRORIA
        Me.WindowState = FormWindowState.Maximized
        Me.Text = "樣品進度表 " & 用途
        樣品進度表資料.載入(用途, DataGridView1, {DataGridView3, DataGridView4, DataGridView5, DataGridView6, DataGridView7, DataGridView8})
        導入A類料()
        導入B類料()
        導入C類料()
        導入D類料()
        導入E類料()
        導入F類料()
    End Sub

    ''' <summary>Writes the table to Excel and pastes each row's style picture at column C.</summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        xlApp = CreateObject("Excel.Application")
        xlBook = xlApp.Workbooks.Add()
        xlApp.Visible = True
        xlSheet = xlBook.Worksheets(1)
        xlSheet.Activate()
        樣品進度表資料.匯出(xlSheet, DataGridView1, "樣品進度表 " & 用途)
        樣品進度表資料.貼圖(DataGridView1, PictureBox2, Sub(row)
                                                         N3 = row
                                                         貼上圖片(xlApp, xlSheet)
                                                     End Sub)
    End Sub
End Class
