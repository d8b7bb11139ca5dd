' Serves as the multi-window parent form, and its menu handlers create numbered blank child
' windows, arrange or close those children, exit the application, and open the report and
' management forms. For the sample forms, several menu items share one handler, which derives a
' purpose string from the clicked item's text and sets it on the form before showing it.
Partial Public Class JALRORIA
    Inherits System.Windows.Forms.Form

    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click
        ' 建立新的子視窗執行個體
        Dim ChildForm As New System.Windows.Forms.Form
        ' 將這個視窗設定成子視窗
        ChildForm.MdiParent = Me

        ' The counter only grows, so closing windows never frees a number for reuse.
        m_ChildFormNumber += 1
        ChildForm.Text = "視窗 " & m_ChildFormNumber

        ChildForm.Show()
    End Sub


    ''' <summary>
    ''' Closing the parent form also closes its child windows.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' 關閉這個父視窗的所有子視窗
        For Each ChildForm As Form In Me.MdiChildren
            ' The loop walks the array returned by MdiChildren when the loop starts, so closing
            ' children inside it does not disturb the iteration.
            ChildForm.Close()
        Next
    End Sub

    Private Sub 量產出貨明細表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 量產出貨明細表ToolStripMenuItem.Click
        量產出貨明細表.Show()
    End Sub

    Private Sub 訂單價格利潤明細表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 訂單價格利潤明細表ToolStripMenuItem.Click
        訂單價格利潤明細表.Show()
    End Sub

    Private Sub 樣品單控制表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 樣品單控制表ToolStripMenuItem.Click, 樣品單控制表SHOWToolStripMenuItem.Click, 樣品單控制表SALESToolStripMenuItem.Click, 樣品單控制表CONFIRMATIONToolStripMenuItem.Click, 樣品單控制表FITTINGToolStripMenuItem.Click
        ' The item's text after 樣品單控制表 is the purpose the list is narrowed to. An open window is
        ' closed first, since it reads its purpose only in Load.
        樣品單控制表.Close()
        樣品單控制表.用途 = Mid(CType(sender, ToolStripMenuItem).Text, Len("樣品單控制表") + 1)
        樣品單控制表.Show()
    End Sub

    ''' <summary>
    ''' Len("樣品進度表") is 5, so Mid starts at character 6: the item text "樣品進度表SALES" yields "SALES".
    ''' The TITTING item is matched by reference and given "FITTING" instead of its text suffix.
    ''' </summary>
    Private Sub 樣品進度表ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 樣品進度表DEVELOPMENTToolStripMenuItem.Click, 樣品進度表SHOWToolStripMenuItem.Click, 樣品進度表SALESToolStripMenuItem.Click, 樣品進度表CONFIRMATIONToolStripMenuItem.Click, 樣品進度表TITTINGToolStripMenuItem.Click
        樣品進度表.Close()
        樣品進度表.用途 = If(sender Is 樣品進度表TITTINGToolStripMenuItem, "FITTING", Mid(CType(sender, ToolStripMenuItem).Text, Len("樣品進度表") + 1))
        樣品進度表.Show()
    End Sub

    ''' <summary>
    ''' This handler covers only the DEVELOPMENT, SALES, SHOW and CONFIRMATION items. The prefix is
    ''' 8 characters long, so the purpose begins at character 9.
    ''' </summary>
    Private Sub 樣品進度表英文版ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 樣品進度表英文版DEVELOPMENTToolStripMenuItem.Click, 樣品進度表英文版SALESToolStripMenuItem.Click, 樣品進度表英文版SHOWToolStripMenuItem.Click, 樣品進度表英文版CONFIRMATIONToolStripMenuItem.Click
        樣品進度表_英文版_.Close()
        樣品進度表_英文版_.用途 = Mid(CType(sender, ToolStripMenuItem).Text, Len("樣品進度表英文版") + 1)
        樣品進度表_英文版_.Show()
    End Sub

    ''' <summary>
    ''' Unlike the sample forms, this form is shown without being closed first or given a purpose.
    ''' </summary>
    Private Sub 系統使用者管理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 系統使用者管理ToolStripMenuItem.Click
        系統使用者管理.Show()
    End Sub

End Class
