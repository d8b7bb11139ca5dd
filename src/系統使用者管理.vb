Partial Public Class 系統使用者管理
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridView1 As DataGridView

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True}
        Me.Controls.Add(Me.DataGridView1)
        Me.ClientSize = New Size(800, 500)
        Me.Text = "系統使用者管理"
    End Sub

    ''' <summary>Opens inside JALRORIA and lists the system's users.</summary>
    Private Sub 系統使用者管理_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = JALRORIA
        conn.ConnectionString = ConString
        cmd.Connection = conn
        cmd.CommandText = "SELECT 帳號, 姓名 FROM 系統使用者 ORDER BY 帳號"
        da.SelectCommand = cmd
        ' The DataSet is a form field, so its rows are cleared first; otherwise a repeated Fill
        ' would add the query's rows to the earlier ones.
        ds.Clear()
        da.Fill(ds)
        ' The grid is read-only, so this only shows the account and name columns.
        DataGridView1.DataSource = ds.Tables(0)
    End Sub
End Class
