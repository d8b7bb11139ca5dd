' Lays out the columns of 清單2_dgv by fixed position: which cells users may edit, widths, number
' formats, centring and colours. It then shows one column group chosen by the 檢視模式 flags. After
' styling, it switches the grid to edit-on-enter and copies the first four characters of each
' row's 交期開始 cell into its 年份 cell. Every step indexes columns that must already exist, so
' Set_grid3 has to run after the grid has its columns and rows and after 檢視模式 is set. Running it
' again reapplies the layout and refreshes 年份. Set_grid1 only adjusts the fill weight of
' DataGridView2's first column.
Option Explicit On
Option Strict On

Partial Public Class 訂單價格利潤明細表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid touched only by Set_grid1 in this part of the class. WithEvents lets Handles clauses
    ''' elsewhere in the partial class attach to its events, and assigning a new grid to this field
    ''' moves those handlers to it.
    ''' </summary>
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Set_grid3 addresses this grid by column positions 0 through 41 and by the names 年份 and 交期開始,
    ''' so it needs at least 42 columns, two of them with those names. If a position is missing,
    ''' Columns(n) throws ArgumentOutOfRangeException there and the rest of the setup does not run.
    ''' </summary>
    Friend WithEvents 清單2_dgv As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' The read-only columns are 0-10, 12-14, 20, 22, 28, 30, 31 and 33-40; every other column can
    ''' be edited. MistyRose backgrounds go only on editable columns (11, 16-19, 21, 23, 24, 26, 27,
    ''' 29). Red text goes only on read-only ones (12, 20, 22, 28, 30, 31, 33-38), and green on
    ''' 0-10. Together the colours set user input apart from shown results. ReadOnly blocks only
    ''' user edits, so code can still assign cell values.
    ''' </summary>
    Private Sub Set_grid3()

        '''清單
        清單2_dgv.Columns(0).ReadOnly = True
        清單2_dgv.Columns(1).ReadOnly = True
        清單2_dgv.Columns(2).ReadOnly = True
        清單2_dgv.Columns(3).ReadOnly = True
        清單2_dgv.Columns(4).ReadOnly = True
        清單2_dgv.Columns(5).ReadOnly = True
        清單2_dgv.Columns(6).ReadOnly = True
        清單2_dgv.Columns(7).ReadOnly = True
        清單2_dgv.Columns(8).ReadOnly = True
        清單2_dgv.Columns(9).ReadOnly = True
        清單2_dgv.Columns(10).ReadOnly = True


        清單2_dgv.Columns(12).ReadOnly = True
        清單2_dgv.Columns(13).ReadOnly = True
        清單2_dgv.Columns(14).ReadOnly = True
        清單2_dgv.Columns(20).ReadOnly = True
        清單2_dgv.Columns(22).ReadOnly = True


        清單2_dgv.Columns(28).ReadOnly = True
        清單2_dgv.Columns(30).ReadOnly = True
        清單2_dgv.Columns(31).ReadOnly = True
        清單2_dgv.Columns(33).ReadOnly = True
        清單2_dgv.Columns(34).ReadOnly = True
        清單2_dgv.Columns(35).ReadOnly = True
        清單2_dgv.Columns(36).ReadOnly = True
        清單2_dgv.Columns(37).ReadOnly = True
        清單2_dgv.Columns(38).ReadOnly = True
        清單2_dgv.Columns(39).ReadOnly = True
        清單2_dgv.Columns(40).ReadOnly = True


        ''顯示
        清單2_dgv.Columns(0).Width = 90
        清單2_dgv.Columns(1).Width = 100
        清單2_dgv.Columns(2).Width = 115
        清單2_dgv.Columns(3).Width = 80
        清單2_dgv.Columns(4).Width = 90
        清單2_dgv.Columns(5).Width = 90
        清單2_dgv.Columns(6).Width = 100
        清單2_dgv.Columns(7).Width = 50
        清單2_dgv.Columns(8).Width = 60
        清單2_dgv.Columns(9).Width = 70
        清單2_dgv.Columns(10).Width = 70
        清單2_dgv.Columns(11).Width = 60
        清單2_dgv.Columns(12).Width = 80
        清單2_dgv.Columns(13).Width = 100
        清單2_dgv.Columns(14).Width = 80


        清單2_dgv.Columns(15).Visible = False
        清單2_dgv.Columns(16).Width = 60
        清單2_dgv.Columns(17).Width = 60
        清單2_dgv.Columns(18).Width = 65
        清單2_dgv.Columns(19).Width = 60
        清單2_dgv.Columns(20).Width = 70
        清單2_dgv.Columns(21).Visible = False
        清單2_dgv.Columns(22).Visible = False
        清單2_dgv.Columns(23).Width = 80
        清單2_dgv.Columns(24).Width = 105
        清單2_dgv.Columns(25).Width = 133
        清單2_dgv.Columns(26).Width = 60
        清單2_dgv.Columns(27).Width = 60

        清單2_dgv.Columns(28).Width = 80
        清單2_dgv.Columns(29).Width = 100
        清單2_dgv.Columns(30).Width = 80
        清單2_dgv.Columns(31).Width = 80
        清單2_dgv.Columns(31).Width = 100
        清單2_dgv.Columns(32).Width = 263
        清單2_dgv.Columns(39).Width = 70
        清單2_dgv.Columns(40).Width = 85
        清單2_dgv.Columns(41).Width = 57
        ''設數據格式
        清單2_dgv.Columns(8).DefaultCellStyle.Format = "#,##0"
        清單2_dgv.Columns(11).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(12).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(16).DefaultCellStyle.Format = "#,##0"
        清單2_dgv.Columns(18).DefaultCellStyle.Format = "#,##0.0000"
        清單2_dgv.Columns(19).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(20).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(21).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(22).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(26).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(27).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(28).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(29).DefaultCellStyle.Format = "#,##0"
        清單2_dgv.Columns(30).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(31).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(33).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(34).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(35).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(36).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(37).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(38).DefaultCellStyle.Format = "#,##0.00"
        清單2_dgv.Columns(23).DefaultCellStyle.Format = "#,##0.00"

        清單2_dgv.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(11).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(12).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(16).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(17).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(18).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(19).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(20).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(21).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(22).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        清單2_dgv.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(26).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(27).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(28).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(29).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(30).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(31).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(23).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(33).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(33).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(34).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(34).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(35).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(36).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(37).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(37).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(38).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(38).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(39).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(39).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(40).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(41).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        清單2_dgv.Columns(41).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        清單2_dgv.Columns(11).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(16).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(17).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(18).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(19).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(21).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(26).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(27).DefaultCellStyle.BackColor = Color.MistyRose


        清單2_dgv.Columns(29).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(23).DefaultCellStyle.BackColor = Color.MistyRose
        清單2_dgv.Columns(24).DefaultCellStyle.BackColor = Color.MistyRose

        清單2_dgv.Columns(0).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(1).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(2).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(3).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(4).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(5).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(6).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(7).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(8).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(9).DefaultCellStyle.ForeColor = Color.Green
        清單2_dgv.Columns(10).DefaultCellStyle.ForeColor = Color.Green


        清單2_dgv.Columns(12).DefaultCellStyle.ForeColor = Color.Red

        清單2_dgv.Columns(20).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(22).DefaultCellStyle.ForeColor = Color.Red

        清單2_dgv.Columns(28).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(30).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(31).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(33).DefaultCellStyle.ForeColor = Color.Red

        清單2_dgv.Columns(36).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(34).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(37).DefaultCellStyle.ForeColor = Color.Red

        清單2_dgv.Columns(35).DefaultCellStyle.ForeColor = Color.Red
        清單2_dgv.Columns(38).DefaultCellStyle.ForeColor = Color.Red

        ' Each branch sets every group column to shown or hidden, so calling again with different
        ' flags switches cleanly between groups. A group is picked only when exactly one of 檢視模式(0),
        ' 檢視模式(1) and 檢視模式(2) is True and 檢視模式(3) is False. Any other mix matches no branch and leaves
        ' visibility as it already was, including no flag set or two set. VB's And does not
        ' short-circuit, so all four elements are read even when the first test already fails.
        ' Column 39 appears in the second and third groups, and columns 40 and 41 only in the
        ' third. Columns 0-12 are never touched here.
        If 檢視模式(0) = True And 檢視模式(1) = False And 檢視模式(2) = False And 檢視模式(3) = False Then
            清單2_dgv.Columns(17).Visible = True
            清單2_dgv.Columns(18).Visible = True
            清單2_dgv.Columns(19).Visible = True
            清單2_dgv.Columns(20).Visible = True
            清單2_dgv.Columns(23).Visible = True
            清單2_dgv.Columns(24).Visible = True
            清單2_dgv.Columns(25).Visible = True
            清單2_dgv.Columns(13).Visible = True
            清單2_dgv.Columns(14).Visible = True
            清單2_dgv.Columns(16).Visible = True

            清單2_dgv.Columns(26).Visible = False
            清單2_dgv.Columns(27).Visible = False
            清單2_dgv.Columns(28).Visible = False
            清單2_dgv.Columns(29).Visible = False
            清單2_dgv.Columns(30).Visible = False
            清單2_dgv.Columns(31).Visible = False
            清單2_dgv.Columns(32).Visible = False


            清單2_dgv.Columns(33).Visible = False
            清單2_dgv.Columns(34).Visible = False
            清單2_dgv.Columns(35).Visible = False
            清單2_dgv.Columns(36).Visible = False
            清單2_dgv.Columns(37).Visible = False
            清單2_dgv.Columns(38).Visible = False
            清單2_dgv.Columns(39).Visible = False

            清單2_dgv.Columns(40).Visible = False
            清單2_dgv.Columns(41).Visible = False

        ElseIf 檢視模式(0) = False And 檢視模式(1) = True And 檢視模式(2) = False And 檢視模式(3) = False Then

            清單2_dgv.Columns(17).Visible = False
            清單2_dgv.Columns(18).Visible = False
            清單2_dgv.Columns(19).Visible = False
            清單2_dgv.Columns(20).Visible = False
            清單2_dgv.Columns(23).Visible = False
            清單2_dgv.Columns(24).Visible = False
            清單2_dgv.Columns(25).Visible = False
            清單2_dgv.Columns(13).Visible = False
            清單2_dgv.Columns(14).Visible = False
            清單2_dgv.Columns(16).Visible = False

            清單2_dgv.Columns(26).Visible = True
            清單2_dgv.Columns(27).Visible = True
            清單2_dgv.Columns(28).Visible = True
            清單2_dgv.Columns(29).Visible = True
            清單2_dgv.Columns(30).Visible = True
            清單2_dgv.Columns(31).Visible = True
            清單2_dgv.Columns(32).Visible = True
            清單2_dgv.Columns(39).Visible = True

            清單2_dgv.Columns(34).Visible = False
            清單2_dgv.Columns(35).Visible = False
            清單2_dgv.Columns(36).Visible = False
            清單2_dgv.Columns(37).Visible = False
            清單2_dgv.Columns(38).Visible = False
            清單2_dgv.Columns(33).Visible = False

            清單2_dgv.Columns(40).Visible = False
            清單2_dgv.Columns(41).Visible = False

        ElseIf 檢視模式(0) = False And 檢視模式(1) = False And 檢視模式(2) = True And 檢視模式(3) = False Then

            清單2_dgv.Columns(17).Visible = False
            清單2_dgv.Columns(18).Visible = False
            清單2_dgv.Columns(19).Visible = False
            清單2_dgv.Columns(20).Visible = False
            清單2_dgv.Columns(23).Visible = False
            清單2_dgv.Columns(24).Visible = False
            清單2_dgv.Columns(25).Visible = False
            清單2_dgv.Columns(13).Visible = False
            清單2_dgv.Columns(14).Visible = False
            清單2_dgv.Columns(16).Visible = False

            清單2_dgv.Columns(26).Visible = False
            清單2_dgv.Columns(27).Visible = False
            清單2_dgv.Columns(28).Visible = False
            清單2_dgv.Columns(29).Visible = False
            清單2_dgv.Columns(30).Visible = False
            清單2_dgv.Columns(31).Visible = False
            清單2_dgv.Columns(32).Visible = False

            清單2_dgv.Columns(33).Visible = True
            清單2_dgv.Columns(34).Visible = True
            清單2_dgv.Columns(35).Visible = True
            清單2_dgv.Columns(36).Visible = True
            清單2_dgv.Columns(37).Visible = True
            清單2_dgv.Columns(38).Visible = True
            清單2_dgv.Columns(39).Visible = True
            清單2_dgv.Columns(40).Visible = True
            清單2_dgv.Columns(41).Visible = True

        End If

        清單2_dgv.EditMode = DataGridViewEditMode.EditOnEnter

        ' Fills 年份 only for the rows present at this moment, so rows added later stay empty until
        ' Set_grid3 runs again. Strings.Left returns at most four characters: a ten-character 交期開始
        ' text gives its first four, and a three-character text is copied whole. ToString is
        ' called directly on the cell's Value, so each row must hold a non-Nothing 交期開始 value. A
        ' Nothing value throws NullReferenceException and stops the loop partway.
        For i = 0 To 清單2_dgv.Rows.Count - 1
            清單2_dgv.Item("年份", i).Value = Strings.Left(清單2_dgv.Item("交期開始", i).Value.ToString, 4)
        Next i

    End Sub

    ''' <summary>
    ''' Works only on DataGridView2 and, like Set_grid3, expects its columns to exist already. An
    ''' empty Columns collection makes Columns(0) throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub Set_grid1()

        ' The trailing ! makes 100 a Single, the type FillWeight takes, so Option Strict needs no
        ' conversion. The weight affects width only while this column's AutoSizeMode is Fill. In
        ' that mode, fill columns share spare width in proportion to their weights; for example,
        ' weights 100 and 50 split 300 free pixels into 200 and 100.
        DataGridView2.Columns(0).FillWeight = 100!

    End Sub

End Class
