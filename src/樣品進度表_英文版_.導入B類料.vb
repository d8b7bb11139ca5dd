' Fills the LINING cell of every row in DataGridView1 with a numbered, multi-line list of the
' parts in DataGridView4 that share that row's 流水號. For each part, the text is its 部件 followed by
' whichever of 材料名稱, 材料說明, 備註 and 廠商 are non-empty, in that fixed order and joined by hyphens. A
' part whose four fields are all empty is skipped and takes no number. The outer loop calls
' 主畫面.進度條 once per DataGridView1 row after setting 資料數, and after the last row
' JALRORIA.ToolStripProgressBar1 and 最終數 are set back to zero.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works with a nested scan, so the cost grows with the product of the two grids' row counts.
    ''' DataGridView1 cells are written in place and nothing is returned. Every matched
    ''' DataGridView4 row must hold non-Nothing values in the four text cells, because ToString is
    ''' called on each of them in every condition.
    ''' </summary>
    Private Sub 導入B類料()
        'DataGridView4(B類料部件單號)
        For i = 0 To DataGridView1.Rows.Count - 1
            資料數 = DataGridView1.Rows.Count
            主畫面.進度條()
            ' Cleared first, so a row with no matching part, or with only all-empty parts, ends
            ' with an empty LINING instead of keeping whatever text the cell held before.
            DataGridView1.Rows(i).Cells("LINING").Value = ""
            ' Numbers the parts written for the current DataGridView1 row and restarts at 1 for
            ' each row. It also decides below whether the cell is overwritten (first part) or
            ' appended to (later parts).
            Dim XX = 1 '計算筆數
            ' Scanned from the top for every DataGridView1 row, so the numbered lines follow the
            ' row order of DataGridView4, not any sort on part name.
            For j = 0 To DataGridView4.Rows.Count - 1
                ' Only rows with an equal 流水號 contribute; the two cell values are compared as
                ' Object values through Visual Basic's late-bound equality.
                If DataGridView1.Rows(i).Cells("流水號").Value = DataGridView4.Rows(j).Cells("流水號").Value Then
                    ' The first part written replaces the cell text rather than appending to it,
                    ' so the list does not start with a line break.
                    If XX = 1 Then
                        ' The fifteen branches cover every mix of empty and non-empty among the
                        ' four fields, and each writes exactly the non-empty ones in the order
                        ' 材料名稱, 材料說明, 備註, 廠商. The result therefore equals those non-empty fields
                        ' joined with "-". Because Visual Basic's And does not short-circuit, all
                        ' four ToString calls run in every test.
                        If (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            ' Example: 部件 "Upper", 材料名稱 "PU", 材料說明 "Mesh", 備註 "Soft" and 廠商 "V1"
                            ' give "1、Upper - PU-Mesh-Soft-V1". A space-hyphen-space follows 部件,
                            ' and bare hyphens separate the rest.
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            ' Same layout with 廠商 dropped; the remaining branches leave out empty
                            ' fields in the same way.
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            ' Here 材料說明 is empty, so 材料名稱 is followed directly by 備註 with a single
                            ' hyphen, as in "1、Upper - PU-Soft-V1".
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            ' With only 材料名稱 "PU" and 材料說明 "Mesh" filled, the text is "1、Upper -
                            ' PU-Mesh", with no trailing hyphen.
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            ' When only 材料名稱 is set, the text is just 部件, " - " and that value,
                            ' such as "1、Upper - PU".
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            ' This is the last non-empty case. 部件 itself is never tested, so it is
                            ' written even when empty, giving text such as "1、 - V1".
                            DataGridView1.Rows(i).Cells("LINING").Value = XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("廠商").Value
                        Else
                            ' Reached only when all four fields are empty. Continue For applies to
                            ' the innermost loop, the one over DataGridView4 rows, so the
                            ' remaining parts of this sample are still checked.
                            Continue For
                        End If
                        ' XX goes up once for each matched part of this sample that wrote a line,
                        ' so the next part gets the next number; a part with all four fields empty
                        ' is left out above.
                        XX = XX + 1

                    Else
                        ' From the second written part on, each line is appended after a space, a
                        ' carriage return and line feed, and another space. Each part therefore
                        ' starts on a new line in the cell with a leading space. The same fifteen
                        ' combinations are tested as in the first-part block.
                        If (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            ' The cell's current text is read back and concatenated each time, so
                            ' the whole string is rebuilt once per added part.
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("材料說明").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("備註").Value & "-" & DataGridView4.Rows(j).Cells("廠商").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料名稱").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("材料說明").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) <> "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) = "" Then
                            ' Example: if the cell already holds "1、Upper - PU-Mesh" and the next
                            ' matching part has 部件 "Lining" with only 備註 "Soft", the cell becomes
                            ' "1、Upper - PU-Mesh", a space, a line break, then " 2、Lining - Soft".
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("備註").Value
                        ElseIf (DataGridView4.Rows(j).Cells("材料名稱").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("材料說明").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("備註").Value.ToString) = "" And (DataGridView4.Rows(j).Cells("廠商").Value.ToString) <> "" Then
                            DataGridView1.Rows(i).Cells("LINING").Value = DataGridView1.Rows(i).Cells("LINING").Value & " " & vbCrLf & " " & XX & "、" & DataGridView4.Rows(j).Cells("部件").Value & " - " & DataGridView4.Rows(j).Cells("廠商").Value
                        Else
                            ' With matched parts A filled, B all empty and C filled, B leaves the
                            ' cell unchanged, so C is written as 2, not 3.
                            Continue For
                        End If
                        ' Advances the number only after a line was appended. XX is compared only
                        ' with 1, so once the first part is written every later part appends.
                        XX = XX + 1
                    End If
                End If
            Next
        Next
        ' Runs once after every DataGridView1 row is processed and sets JALRORIA's progress bar
        ' and 最終數 back to zero; an exception raised inside the loops leaves both unreset.
        JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
End Class
