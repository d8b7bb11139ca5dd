' Builds the BOTTOM cell text for every row of DataGridView1 from the rows of DataGridView7 that
' have the same 流水號 value. For each DataGridView1 row, BOTTOM is cleared first. All of
' DataGridView7 is then scanned in row order, and each matching row that has at least one of 材料名稱,
' 材料說明, 備註 and 廠商 filled becomes a numbered line. The first line replaces the cell's value, and
' later lines are appended after a line break. The shared fields 資料數 and 最終數 and the call to
' 主畫面.進度條 are touched along the way. The progress bar on My.Forms.JALRORIA goes back to 0 only
' after both loops end.
Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the BOTTOM cells of DataGridView1 are written; everything else is read. DataGridView1
    ''' needs columns named BOTTOM and 流水號. DataGridView7 needs 流水號, 部件, 材料名稱, 材料說明, 備註 and 廠商, and
    ''' a Cells lookup by a missing column name throws. DataGridView7 is scanned in full once per
    ''' DataGridView1 row, so work grows with the product of the two row counts.
    ''' </summary>
    Private Sub 導入E類料()
        ' 資料數 gets the same row count on every pass, and 主畫面.進度條 is called once per DataGridView1
        ' row, before that row's BOTTOM is rebuilt. Rows.Count includes the uncommitted new row
        ' when the grid lets users add rows, so that row is visited and cleared too.
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            資料數 = DataGridView1.Rows.Count
            主畫面.進度條()
            'BOTTOM
            DataGridView1.Rows(i).Cells("BOTTOM").Value = ""
            ' j is the number the next written line will carry. It is reset for each DataGridView1
            ' row, so numbering restarts at 1 in every cell. It also picks the branch below: at 1
            ' the line replaces BOTTOM, and above 1 it is appended.
            Dim j As Integer = 1
            ' Every DataGridView7 row is tested, so matching rows need not be next to each other;
            ' the numbered lines follow DataGridView7's row order, not any sort on 部件 or 流水號.
            For k As Integer = 0 To DataGridView7.RowCount - 1
                ' Both sides are Object cell values, so this is a late-bound value comparison. A
                ' DataGridView1 row that matches nothing, or whose matches all have the four
                ' fields empty, keeps the "" set just above.
                If DataGridView1.Rows(i).Cells("流水號").Value = DataGridView7.Rows(k).Cells("流水號").Value Then
                    ' While j is 1, no line has been written for this row yet, so BOTTOM still
                    ' holds "" and the line can be assigned without a leading break.
                    If j = 1 Then
                        ' The fifteen branches cover each non-empty combination of the four fields
                        ' and print only the filled ones, always in the order 材料名稱, 材料說明, 備註, 廠商,
                        ' joined by "-" after 部件 and " - ", so an empty field never leaves a
                        ' doubled dash. And does not short-circuit, so all four ToString calls run
                        ' in every test, and each of these cells must hold a value, because
                        ' ToString on Nothing throws.
                        If DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' All four fields set gives the longest form, for example 部件 A with M,
                            ' D, N, V gives "1、A - M-D-N-V".
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            ' Each remaining branch drops exactly the fields its test found empty
                            ' and keeps the rest in the same order; only the trailing field
                            ' differs from the branch above.
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' Example: 部件 A, 材料名稱 M, 廠商 V, with 材料說明 and 備註 empty, fails the
                            ' earlier tests and lands here, giving "1、A - M-V".
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            ' From here on, exactly one field is set, so the line is just the
                            ' number, 部件, " - " and that one field.
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' 部件 is never tested, so it is printed even when empty, and a row with
                            ' only 部件 set falls through to the Else below and gives no line.
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = CStr(j) & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("廠商").Value
                        Else
                            ' Continue For targets the innermost For, the k loop, so the scan of
                            ' DataGridView7 goes on for the same DataGridView1 row, and the j
                            ' increment after End If is skipped.
                            Continue For
                        End If
                        ' j goes up only after a branch wrote a line. A row with all four fields
                        ' empty is left out above, so it skips no number, and while BOTTOM is still
                        ' "" the next matching row goes to the first-line branch.
                        j = j + 1

                    Else
                        ' Same fifteen combinations, tests and field order as the first-line
                        ' branch. Each result is appended to the existing BOTTOM text instead of
                        ' replacing it, so the order of these ElseIf tests must stay in step with
                        ' the branches above.
                        If DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' The join is a space, vbNewLine (carriage return plus line feed) and
                            ' a space, so every earlier line ends with a trailing space and every
                            ' later line starts with one. Example: after "1、A - M-V", an all-empty
                            ' row leaves j at 2, then a row with 部件 C and only 材料說明 D makes the
                            ' cell "1、A - M-V ", a line break, and " 2、C - D".
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("材料說明").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' j is joined without CStr here; & converts the Integer to its text
                            ' the same way, so the numbers look the same as in the first line.
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("備註").Value & "-" & DataGridView7.Rows(k).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料名稱").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("材料說明").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString <> "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("備註").Value
                        ElseIf DataGridView7.Rows(k).Cells("材料名稱").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("材料說明").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("備註").Value.ToString = "" And
                               DataGridView7.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("BOTTOM").Value = DataGridView1.Rows(i).Cells("BOTTOM").Value & " " & vbNewLine & " " & j & "、" & DataGridView7.Rows(k).Cells("部件").Value & " - " & DataGridView7.Rows(k).Cells("廠商").Value
                        Else
                            ' As in the first-line branch, an all-empty row adds nothing and
                            ' leaves j unchanged, and the k loop moves on to the next
                            ' DataGridView7 row.
                            Continue For
                        End If

                        ' This line is reached only after a line was appended, so the numbers in
                        ' one cell run 1, 2, 3 without gaps. With three written matches, j ends at
                        ' 4, and that value is dropped when the next DataGridView1 row resets it
                        ' to 1.
                        j = j + 1
                    End If
                End If

            Next
        Next
        ' This is reached only after both loops finish. An exception from a cell above leaves the
        ' progress bar and 最終數 at their last values. The bar reset here belongs to the form
        ' instance that My.Forms.JALRORIA returns.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0 '讀取進度表
        最終數 = 0
    End Sub

End Class
