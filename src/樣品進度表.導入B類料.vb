' Fills the LINING cell of every row in DataGridView1 with a numbered, multi-line summary of the
' DataGridView4 rows that share its 流水號 value. For each DataGridView1 row the method scans all of
' DataGridView4. Each matching row whose four descriptive cells are not all empty becomes one
' line: its number, "、", 部件, " - ", then the non-empty values among 材料名稱, 材料說明, 備註 and 廠商, joined
' by "-". The counter aa numbers the lines and also decides whether a line replaces the cell or is
' appended after a line break. On each outer pass 全域變數.資料數 is set and 全域變數.主畫面.進度條 is called. Once
' every row is done, JALRORIA's ToolStripProgressBar1 and 全域變數.最終數 are set back to zero.
Partial Public Class 樣品進度表
    Inherits Form

    ''' <summary>
    ''' Work grows with the row count of DataGridView1 times that of DataGridView4, because every
    ''' DataGridView4 row is rechecked for every DataGridView1 row. The method takes no arguments
    ''' and reads both grids as they stand, so if DataGridView4 has no rows, every LINING cell ends
    ''' up as an empty string.
    ''' </summary>
    Private Sub 導入B類料()
        ' AB indexes the DataGridView1 row being filled. With an empty DataGridView1 the loop body
        ' never runs, and only the reset after the loop takes effect.
        Dim AB As Integer
        For AB = 0 To DataGridView1.Rows.Count - 1

            全域變數.資料數 = DataGridView1.Rows.Count
            全域變數.主畫面.進度條()
            ' Clearing first means a row with no match, or with only all-empty matches, ends as ""
            ' rather than keeping its old LINING value. It also means running the method again
            ' rebuilds the text instead of adding to it.
            DataGridView1.Rows(AB).Cells("LINING").Value = ""
            ' aa is the number the next written line will carry and restarts at 1 for each
            ' DataGridView1 row. Because it rises only when a line is written, aa = 1 also means
            ' the cell still holds the cleared empty string.
            Dim aa = 1
            ' Every DataGridView4 row is visited, so the matches for one 流水號 need not be next to
            ' each other. They are numbered in the grid's current row order.
            For I = 0 To DataGridView4.Rows.Count - 1
                ' One DataGridView1 row may match any number of DataGridView4 rows, and each match
                ' adds at most one line.
                If DataGridView1.Rows(AB).Cells("流水號").Value = DataGridView4.Rows(I).Cells("流水號").Value Then
                    If aa = 1 Then

                        ' The fifteen branches cover every combination of 材料名稱, 材料說明, 備註 and 廠商
                        ' that has at least one non-empty value, and each keeps only the non-empty
                        ' ones in that fixed order. Each of these cells must hold a value, since
                        ' ToString is called on it directly. And evaluates all four tests even
                        ' when an earlier one is already false.
                        If DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Example with all four filled: 部件 "A", 材料名稱 "X", 材料說明 "Y", 備註 "Z", 廠商
                            ' "W" and aa = 1 give "1、A - X-Y-Z-W". 部件 is never tested, so an empty
                            ' 部件 still yields "1、 - X-Y-Z-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            ' Only 廠商 is empty, so the final "-" and 廠商 are dropped: "1、A -
                            ' X-Y-Z".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Only 備註 is empty, so the line skips from 材料說明 straight to 廠商: "1、A -
                            ' X-Y-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料說明 is empty: "1、A - X-Z-W", with no doubled "-" where the
                            ' middle value is missing.
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料名稱 is empty, so 材料說明 follows " - " directly: "1、A - Y-Z-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            ' With 備註 and 廠商 both empty, the line stops after 材料說明: "1、A - X-Y".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            ' With 材料說明 and 廠商 empty, 材料名稱 "X" and 備註 "Z" give "1、A - X-Z".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' With 材料名稱 and 備註 empty: "1、A - Y-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            ' Only 材料名稱 is set, so the line is just "1、A - X".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            ' Only 備註 is set: "1、A - Z".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Only 廠商 is set: "1、A - W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("廠商").Value
                        Else
                            ' All four are empty. Continue For applies to the innermost For, so it
                            ' moves on to the next DataGridView4 row and bypasses the increment
                            ' below.
                            Continue For
                        End If
                        ' This runs only after a branch wrote a line: a material with all four
                        ' fields empty is left out above and uses up no number.
                        aa = aa + 1
                    Else
                        ' These are the same fifteen combinations in the same field order as the
                        ' first-line chain; only the way the text is joined to the cell differs. A
                        ' change to either chain must be repeated in the other.
                        If DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then

                            ' Example at aa = 3 with only 備註 empty: 部件 "C", 材料名稱 "X", 材料說明 "Y", 廠商
                            ' "W" append " 3、C - X-Y-W" on a new line.
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' With 材料名稱 empty, the appended line starts with 材料說明, e.g. " 2、B -
                            ' Y-Z-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("材料說明").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' With 材料名稱 and 備註 empty, the appended line is, for example, " 2、B -
                            ' Y-W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("備註").Value & "-" & DataGridView4.Rows(I).Cells("廠商").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString <> "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料名稱").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString <> "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("材料說明").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString <> "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("備註").Value
                        ElseIf DataGridView4.Rows(I).Cells("材料名稱").Value.ToString = "" And DataGridView4.Rows(I).Cells("材料說明").Value.ToString = "" And DataGridView4.Rows(I).Cells("備註").Value.ToString = "" And DataGridView4.Rows(I).Cells("廠商").Value.ToString <> "" Then
                            ' Only 廠商 is set, so the appended line is, for example, " 2、B - W".
                            DataGridView1.Rows(AB).Cells("LINING").Value = DataGridView1.Rows(AB).Cells("LINING").Value & " " & vbCrLf & " " & CStr(aa) & "、" & DataGridView4.Rows(I).Cells("部件").Value & " - " & DataGridView4.Rows(I).Cells("廠商").Value
                        Else
                            ' As in the first chain, Continue For moves on to the next
                            ' DataGridView4 row and leaves the lines already built in the cell
                            ' unchanged.
                            Continue For
                        End If
                        ' This is incremented under the same conditions as for the first match, so
                        ' numbering stays consecutive.
                        aa = aa + 1
                    End If
                End If
            Next
        Next
        ' This runs once after all DataGridView1 rows are done, not once per row. Setting Value to
        ' 0 requires the bar's Minimum to be 0 or less; otherwise ToolStripProgressBar throws
        ' ArgumentOutOfRangeException and 最終數 is never reset.
        JALRORIA.ToolStripProgressBar1.Value = 0
        全域變數.最終數 = 0
    End Sub
End Class
