' Fills the BOTTOM cell of each sample row in DataGridView1 with a numbered list of the parts in
' DataGridView7 that carry the same 流水號. Each sample row's cell is cleared first. DataGridView7 is
' then scanned from top to bottom, and each matching part becomes one line: its 部件 followed by
' whichever of 材料名稱, 材料說明, 備註 and 廠商 are not empty. The running part number belongs to one sample
' row's scan only. Besides the two grids, the code touches 資料數, 最終數, 主畫面.進度條 and the progress bar
' on JALRORIA, and it only reads DataGridView7, so that grid must already hold the parts.
Partial Public Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every DataGridView1 row is paired with every DataGridView7 row, so the work grows with the
    ''' product of the two row counts. The lines in a cell follow DataGridView7's row order, and the
    ''' code applies no sorting of its own. Running it again gives the same text, because each cell
    ''' is emptied before its scan.
    ''' </summary>
    Private Sub 導入E類料()
        For I As Integer = 0 To DataGridView1.Rows.Count - 1
            資料數 = DataGridView1.Rows.Count
            主畫面.進度條()
            ' Clearing first matters in two cases. A sample row with no matching part, or with
            ' only matching parts whose four fields are all empty, ends with an empty cell.
            ' Without the clear, it would keep the text from an earlier run.
            DataGridView1.Rows(I).Cells("BOTTOM").Value = ""
            ' Number restarts at 1 for each sample row, so each cell's list is numbered from 1 on
            ' its own. Numbers are not padded, so "10、" is one character wider than "9、".
            Dim Number As Integer = 1
            ' The inner scan only reads DataGridView7 and never changes it. A part whose 流水號
            ' matches no sample row is simply never used.
            For O As Integer = 0 To DataGridView7.Rows.Count - 1
                ' Rows are linked only through 流水號. A part row matching the 流水號 of several sample
                ' rows is listed in each of their cells.
                If DataGridView1.Rows(I).Cells("流水號").Value = DataGridView7.Rows(O).Cells("流水號").Value Then
                    ' Number is one more than the count of parts written so far, not the row index
                    ' in DataGridView7. Only the first written match replaces the cell, and every
                    ' later one appends. A part with all four fields empty writes nothing.
                    If Number = 1 Then
                        ' The fifteen tests below each check one mix of empty and non-empty among
                        ' the four fields, and together they cover every mix except all empty.
                        ' Each field cell must hold a value, since ToString is called on it. A
                        ' DBNull value reads as "", so it counts as empty. VB's And does not
                        ' short-circuit, so all four cells are read in every test.
                        If DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' The line is built as the number, "、", 部件, " - ", then the present
                            ' fields in the fixed order 材料名稱, 材料說明, 備註, 廠商, joined by "-" with no
                            ' spaces. For example, part "P" with fields "A", "B", "C", "D" gives
                            ' "1、P - A-B-C-D". 部件 itself is not tested, so an empty one still
                            ' yields "1、 - A-B-C-D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' The "-" before 廠商 is dropped along with the empty field, so no
                            ' separator is left hanging: "1、P - A-B-C".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value
                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' Skipping 備註 joins 材料說明 straight to 廠商, giving "1、P - A-B-D". The
                            ' text alone does not show which field was missing.
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' With 材料說明 empty the result is "1、P - A-C-D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value
                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' When 材料名稱 is empty, the first present field follows " - " directly:
                            ' "1、P - B-C-D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' Two fields present, 材料名稱 and 材料說明: "1、P - A-B".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value
                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' 材料說明 and 備註 only: "1、P - B-C".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' 備註 and 廠商 only: "1、P - C-D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' From here on, each branch has a single present field, which follows
                            ' " - " alone: "1、P - A".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' Only 廠商 present: "1、P - D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("廠商").Value

                        Else
                            ' Continue For applies to the innermost loop, the scan over
                            ' DataGridView7. It moves on to the next part row for the same sample
                            ' row and leaves the outer loop over DataGridView1 untouched.
                            Continue For
                        End If
                        ' None of the fifteen branches matches only when all four fields are
                        ' empty. Such a part is left out above and uses up no number.
                        Number += 1
                    Else
                        ' These tests repeat the fifteen mixes of the first-part branch in the
                        ' same order. A change to the line format must be made in both places, or
                        ' the first line and the later lines will differ.
                        If DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' A later line is added after " " & vbCrLf & " ", so it starts on a
                            ' new line with one leading space, and the line before it gains one
                            ' trailing space. For example, after "1、P - A-B-C-D", a second part
                            ' "Q" with only 材料名稱 "E" makes the cell "1、P - A-B-C-D " + CRLF + "
                            ' 2、Q - E".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' The field order and "-" joining are the same as in the first-part
                            ' branch. Only the start differs: the text is built on the cell's
                            ' current value instead of replacing it.
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value


                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' With 材料名稱 empty on a later part, the appended piece reads " 2、Q -
                            ' B-C-D" after the line break.
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("材料說明").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' 材料名稱 and 廠商 only, appended as " 2、Q - A-D".
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("備註").Value & "-" & DataGridView7.Rows(O).Cells("廠商").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            ' Single-field branches start here; each appends the number, 部件, " - "
                            ' and that one field.
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料名稱").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("材料說明").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString <> "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("備註").Value

                        ElseIf DataGridView7.Rows(O).Cells("材料名稱").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("材料說明").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("備註").Value.ToString = "" And
                           DataGridView7.Rows(O).Cells("廠商").Value.ToString <> "" Then
                            ' Only 廠商 present on a later part gives " 3、S - D" when two lines came
                            ' before it.
                            DataGridView1.Rows(I).Cells("BOTTOM").Value = DataGridView1.Rows(I).Cells("BOTTOM").Value & " " & vbCrLf & " " & Number & "、" & DataGridView7.Rows(O).Cells("部件").Value & " - " & DataGridView7.Rows(O).Cells("廠商").Value

                        Else
                            ' For example, take parts P (all four filled), R (all four empty) and
                            ' Q (only 材料名稱 "E") for one sample row, in that order. They give "1、P
                            ' - A-B-C-D", nothing for R, then " 2、Q - E". The number counts
                            ' written lines, not matching part rows.
                            Continue For
                        End If
                        ' As in the first-part branch, a part with all four fields empty does not
                        ' advance the number.
                        Number += 1
                    End If
                End If
            Next


        Next
        ' The bar is reset after the last row so the next run starts from zero. It goes through
        ' My.Forms, so it resets the bar on the default JALRORIA instance. With no sample rows the
        ' loop body never runs and only this reset and the clearing of 最終數 happen.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub

End Class
