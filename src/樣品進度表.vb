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
    Friend WithEvents Button1 As New Button With {.Text = "EXCEL", .Location = New Point(10, 10), .Size = New Size(120, 30)}
    Dim xlApp As Excel.Application
    Dim xlBook As Excel.Workbook
    ''' <summary>The purpose (狀態) whose sample lines are shown, set by the menu item that opens the form.</summary>
    Public 用途 As String = ""

    Public Sub New()
        PictureBox2 = New PictureBox With {.Location = New Point(140, 10), .Size = New Size(120, 90), .SizeMode = PictureBoxSizeMode.Zoom}
        DataGridView1.SetBounds(10, 110, 1880, 500)
        Dim 部件 = {DataGridView3, DataGridView4, DataGridView5, DataGridView6, DataGridView7, DataGridView8}
        For i = 0 To 部件.Length - 1
            部件(i).SetBounds(10 + i * 315, 620, 305, 330)
        Next
        Controls.AddRange(部件)
        Controls.AddRange({DataGridView1, PictureBox2, Button1})
        ClientSize = New Size(1914, 971)
        Text = "樣品進度表"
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
        For i = 0 To DataGridView1.Rows.Count - 1
            PictureBox2.Image = 樣品進度表資料.圖片(DataGridView1.Rows(i).Cells("型體號碼").Value)
            If PictureBox2.Image IsNot Nothing Then
                N3 = i + 4
                BB(xlApp, xlSheet)
            End If
        Next
    End Sub
End Class
