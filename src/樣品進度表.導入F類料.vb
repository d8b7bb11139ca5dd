' Builds, for every row of DataGridView1, a numbered multi-line text in its OTHER cell from the
' DataGridView8 rows that share its 流水號. Each matching DataGridView8 row gives one line: its 部件,
' then whichever of 材料名稱, 材料說明, 備註 and 廠商 are non-empty, always in that fixed order. A matching
' row with all four of those fields empty adds nothing. Both grids are only read and written in
' memory, and 主畫面.進度條 is called once per DataGridView1 row. The numbering and order of the lines
' follow the order of rows in DataGridView8, so both grids must already be filled before 導入F類料
' runs.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does a nested scan: for each DataGridView1 row it walks all of DataGridView8, so the work
    ''' grows with the product of the two row counts. Each half below has 15 arms, one for each
    ''' non-empty subset of the four fields. Each arm joins exactly the non-empty fields, so a line
    ''' never holds an empty field or a doubled dash. Example: 部件 "A", 材料名稱 "M", 廠商 "V" and the
    ''' others empty gives "1、A - M-V".
    ''' </summary>
    Private Sub 導入F類料()
        ' The upper bound Rows.Count is read once when the For starts, as VB does not re-evaluate
        ' it, so rows added during the pass are not visited. With zero rows the body never runs
        ' and only the resets at the end take place.
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1
            資料數 = DataGridView1.Rows.Count
            主畫面.進度條()
            ' Clearing first matters. The first-entry branch below overwrites the cell, but a row
            ' with no match, or whose matches are all empty, never reaches it. Without this line
            ' such a row would keep text from an earlier run.
            DataGridView1.Rows(i).Cells("OTHER").Value = ""
            ' counter is both the number printed before each line and the switch that picks the
            ' branch. While it is 1, nothing has been written for this row yet, so the cell is
            ' assigned rather than appended to.
            Dim counter As Integer = 1
            ' Every DataGridView8 row is checked, not only the first match. A 流水號 that appears
            ' several times yields one numbered line per non-empty row, duplicates included.
            For k = 0 To DataGridView8.Rows.Count - 1
                ' The two cell values are compared as Objects through late binding, which needs
                ' Option Strict off. Rows that do not match are passed over without touching
                ' counter.
                If DataGridView1.Rows(i).Cells("流水號").Value = DataGridView8.Rows(k).Cells("流水號").Value Then
                    '只輸入一份
                    If counter = 1 Then


                        ' Each test calls ToString on all four cells because And, unlike AndAlso,
                        ' does not short-circuit, so every one of the four cells must hold a
                        ' value. A DBNull value becomes an empty string and counts as empty.
                        If DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' All four fields are present. 部件 is always written first with " - "
                            ' after it and is never tested, so an empty 部件 still yields "1、 - "
                            ' followed by the fields.
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' 廠商 is kept and 備註 dropped. Whatever is missing, the remaining fields
                            ' keep the order 材料名稱, 材料說明, 備註, 廠商.
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' Two fields present are joined by a bare "-". For example, 部件 "C"
                            ' with 備註 "R" and 廠商 "V" gives "1、C - R-V".
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            ' With a single field present, the line is only the number, 部件, " - "
                            ' and that field, with no trailing dash.
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("廠商").Value
                        Else
                            ' Continue For targets the innermost loop, so this moves on to the
                            ' next DataGridView8 row for the same DataGridView1 row. It is reached
                            ' only when all four fields are empty, so a leading empty row leaves
                            ' counter at 1 and the next non-empty row still takes the assigning
                            ' branch.
                            Continue For
                        End If
                        ' This runs only after a branch wrote a line: an entry with all four fields
                        ' empty is left out above and uses up no number.
                        counter = counter + 1
                    Else
                        ' From the second written line on, text is appended after " " & vbCrLf & "
                        ' ", so each earlier line ends in a space and each new line starts with
                        ' one. Example: after "1、A - M", a row with 部件 "B", 材料說明 "D" and 廠商 "V"
                        ' makes the cell "1、A - M ", a line break, then " 2、B - D-V".
                        If DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            ' The current cell value is read back and concatenated. This half
                            ' relies on the first-entry branch having already stored this row's
                            ' text, which counter greater than 1 guarantees.
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            ' Same pairing as in the first half: 材料名稱 and 材料說明 only, joined by "-"
                            ' after the number and 部件.
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("備註").Value & "-" & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            ' The single-field arms here come in the order 材料名稱, 廠商, 備註, 材料說明,
                            ' unlike the first half. Each arm tests a distinct pattern of empty
                            ' and non-empty fields, so the order of the arms does not change which
                            ' text is produced.
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料名稱").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(k).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("備註").Value

                        ElseIf DataGridView8.Rows(k).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(k).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(k).Cells("備註").Value.ToString = "" And DataGridView8.Rows(k).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(i).Cells("OTHER").Value = DataGridView1.Rows(i).Cells("OTHER").Value & " " & vbCrLf & " " & counter & "、" & DataGridView8.Rows(k).Cells("部件").Value & " - " & DataGridView8.Rows(k).Cells("材料說明").Value


                        Else
                            ' All four fields are empty, so nothing is appended and the next
                            ' DataGridView8 row is examined with counter unchanged.
                            Continue For
                        End If
                        ' Like the first-entry case, the count goes up only when a line was
                        ' appended, so the numbering has no gaps.
                        counter = counter + 1
                    End If
                End If
            Next

        Next
        ' The bar on the JALRORIA form and 最終數 are reset only after every row is done. If the pass
        ' throws partway, both keep their last values.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub

End Class
