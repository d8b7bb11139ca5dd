Imports System.Data.SqlClient

''' <summary>
''' A table shown in a grid that is not bound to it, since under Mono a bound grid throws on a typed
''' new row; 存檔 writes the grid's rows back with parameterised SQL. The list editors that
''' 樣品單控制表 opens (清單修改, 部件清單控制表, FACTORY_資料管理, 供應商管理_製鞋樣品) are this form on
''' their own table.
''' </summary>
Public Class 清單編輯
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As New DataGridView With {.Dock = DockStyle.Fill}
    Friend WithEvents Button1 As New Button With {.Text = "存檔", .Dock = DockStyle.Bottom, .Height = 32}
    Private 表格 As String
    Private 欄位 As String()
    ''' <summary>When set, only the rows whose first column contains it are shown and saved.</summary>
    Protected 關鍵字 As String = ""

    Public Sub New()
        Me.Size = New Size(500, 600)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.Add(DataGridView1)
        Me.Controls.Add(Button1)
    End Sub

    Private Function 條件() As String
        Return If(關鍵字 = "", "", " WHERE [" & 欄位(0) & "] LIKE @關鍵字")
    End Function

    Private Function 命令(sql As String, conn As SqlConnection) As SqlCommand
        Dim cmd As New SqlCommand(sql, conn)
        cmd.Parameters.AddWithValue("@關鍵字", "%" & 關鍵字 & "%")
        Return cmd
    End Function

    Protected Sub 載入(表格 As String, ParamArray 欄位 As String())
        Me.表格 = 表格
        Me.欄位 = 欄位
        Me.Text = 表格
        Dim 資料 As New DataTable
        Using conn As New SqlConnection(ConString), da As New SqlDataAdapter(命令("SELECT [" & String.Join("], [", 欄位) & "] FROM [" & 表格 & "]" & 條件() & " ORDER BY [" & 欄位(0) & "]", conn))
            da.Fill(資料)
        End Using
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        For Each column As DataColumn In 資料.Columns
            DataGridView1.Columns.Add(column.ColumnName, column.ColumnName)
        Next
        For Each row As DataRow In 資料.Rows
            DataGridView1.Rows.Add(row.ItemArray)
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DataGridView1.EndEdit()
        Using conn As New SqlConnection(ConString)
            conn.Open()
            命令("DELETE FROM [" & 表格 & "]" & 條件(), conn).ExecuteNonQuery()
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow OrElse ("" & row.Cells(0).Value).Trim() = "" Then Continue For
                Dim insert As New SqlCommand("INSERT INTO [" & 表格 & "] ([" & String.Join("], [", 欄位) & "]) VALUES (@p" & String.Join(", @p", Enumerable.Range(0, 欄位.Length)) & ")", conn)
                For i = 0 To 欄位.Length - 1
                    insert.Parameters.AddWithValue("@p" & i, "" & row.Cells(i).Value)
                Next
                insert.ExecuteNonQuery()
            Next
        End Using
        載入(表格, 欄位)
    End Sub
End Class

''' <summary>Edits the list that the flag set by 樣品單控制表 names: season, country, PURPOSE, colour or customer.</summary>
Public Class 清單修改
    Inherits 清單編輯

    Private Sub 清單修改_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If 季節清單修改 Then
            載入("季節清單", "SEASON")
        ElseIf 國家清單修改 Then
            載入("國家清單", "國家")
        ElseIf PURPOSE清單修改 Then
            載入("PURPOSE清單", "PURPOSE")
        ElseIf 顏色清單修改 Then
            載入("顏色清單", "顏色")
        ElseIf 客戶清單修改 Then
            載入("客戶清單", "客戶")
        End If
    End Sub
End Class

''' <summary>The parts list.</summary>
Public Class 部件清單控制表
    Inherits 清單編輯

    Private Sub 部件清單控制表_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        載入("部件清單", "部件", "類別")
    End Sub
End Class

''' <summary>The factories, which 樣品單控制表's ComboBox8 offers.</summary>
Public Class FACTORY_資料管理
    Inherits 清單編輯

    Private Sub FACTORY_資料管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        載入("工廠控制表", "工廠")
    End Sub
End Class

''' <summary>The shoe-sample suppliers; PA, when set, is the keyword they are narrowed to.</summary>
Public Class 供應商管理_製鞋樣品
    Inherits 清單編輯

    Private Sub 供應商管理_製鞋樣品_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        關鍵字 = PA
        載入("廠商清單", "廠商", "電話")
    End Sub
End Class
