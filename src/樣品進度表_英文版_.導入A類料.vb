Partial Public Class 樣品進度表_英文版_
    Inherits Form

    ''' <summary>
    ''' Fills the UPPER cell of each DataGridView1 row with a numbered list built from the
    ''' DataGridView3 rows that share its 流水號. The form's Load handler calls it right after
    ''' 樣品進度表資料.載入 has filled the grids, and before the other 導入 methods. Each run rebuilds every
    ''' UPPER cell from an empty string, so calling it twice gives the same text rather than
    ''' doubling it.
    ''' </summary>
    Private Sub 導入A類料()
        ' The bound is read once, when the loop starts. If DataGridView1 has no rows, the body
        ' never runs, and only the progress reset after the loop takes effect. 資料數 is given the
        ' same value on every pass, so the bar moves by rows of DataGridView1, not by matches
        ' found in DataGridView3.
        For R = 0 To DataGridView1.Rows.Count - 1 Step 1 '總問題數量
            全域變數.資料數 = DataGridView1.Rows.Count
            全域變數.主畫面.進度條()
            ' Clearing first means a row with no match in DataGridView3 ends up blank instead of
            ' keeping text from an earlier run. The first match then overwrites this cell, and
            ' later matches append to it.
            DataGridView1.Rows(R).Cells("UPPER").Value = "" '將上方料行全部清空，避免誤讀

            ' Numbering restarts at 1 for every row of DataGridView1. Each report row therefore
            ' lists its own entries starting from 1.
            Dim Item = 1 '代表項次，從1開始
            ' All of DataGridView3 is scanned for every row of DataGridView1. The work grows with
            ' the product of the two row counts. Matches keep DataGridView3's order.
            For LL = 0 To DataGridView3.Rows.Count - 1 Step 1 '第3格式子有所有資料
                ' Each of the four field cells tested below must hold a value, because ToString is
                ' called on it directly. A DBNull cell reads as an empty string and counts as
                ' blank. VB's And evaluates every operand, so all four cells are read in each test
                ' even after one comparison has already failed.
                If DataGridView1.Rows(R).Cells("流水號").Value = DataGridView3.Rows(LL).Cells("流水號").Value Then
                    ' Item = 1 means no line has been written for this row yet, which is not the
                    ' same as being the first match. A match with all four fields blank leaves
                    ' Item at 1, so the next usable match still replaces the cleared cell instead
                    ' of appending to it. That is why the result never starts with a line break.
                    If Item = 1 Then
                        ' The fifteen branches in each half cover every mix of blank and filled
                        ' among material name, description, remark and supplier, except all four
                        ' blank, which matches no branch and writes nothing. A blank field is
                        ' dropped together with its "-", so no doubled or trailing dashes appear.
                        ' Kept fields always follow the order name, description, remark, supplier.
                        ' For example, name "PU", blank description, remark "Thin" and supplier
                        ' "ABC" on part "Toe" give "1、Toe - PU-Thin-ABC".
                        If DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' 部件 is written without a blank check and is followed by " - " with
                            ' spaces. The remaining fields are joined by a bare "-".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Supplier blank, the other three filled. Part "Toe", name "PU",
                            ' description "Soft", remark "Thin" give "1、Toe - PU-Soft-Thin".
                            ' Nothing follows the last kept field.
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Remark blank. The supplier moves up to follow the description
                            ' directly. Part "Toe", name "PU", description "Soft", supplier "ABC"
                            ' give "1、Toe - PU-Soft-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Description blank. Name, remark and supplier give three fields
                            ' joined by two dashes, as in the worked example above the first test.
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Name blank. The line starts right after " - " with the description.
                            ' Part "Heel", description "Soft", remark "Thin", supplier "ABC" give
                            ' "1、Heel - Soft-Thin-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled, giving two fields and a single
                            ' dash, for example "1、Toe - PU-Soft".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only name and remark are filled. Part "Toe", name "PU", remark
                            ' "Thin" give "1、Toe - PU-Thin".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only description and remark are filled, for example "1、Toe -
                            ' Soft-Thin".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only name and supplier are filled, for example "1、Toe - PU-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only description and supplier are filled, for example "1、Toe -
                            ' Soft-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only remark and supplier are filled, for example "1、Toe - Thin-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is filled. No dash is written after it, so the line
                            ' ends with the name itself, for example "1、Toe - PU".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only the description is filled, for example "1、Toe - Soft".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only the remark is filled, for example "1、Toe - Thin".
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only the supplier is filled, for example "1、Toe - ABC". This is the
                            ' last of the fifteen cases. Any row reaching the Else below has all
                            ' four fields blank.
                            DataGridView1.Rows(R).Cells("UPPER").Value = Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("廠商").Value
                        Else
                            ' Jumps straight to the next DataGridView3 row, skipping the Item
                            ' increment. If every match for this row lands here, UPPER keeps the
                            ' empty string set at the top of the outer loop.
                            Continue For
                        End If
                        ' Item goes up once for each matching detail row that wrote a line, so the
                        ' numbers follow the order of the rows in DataGridView3; a row with all four
                        ' fields empty is left out above.
                        Item = Item + 1
                    Else
                        ' Matches after the first append to the cell instead of replacing it. Each
                        ' new entry is separated by a space, a line break and a space. For
                        ' example, after "1、Toe - PU" a second match gives "1、Toe - PU", then a
                        ' line break, then " 2、Heel - TPR". The branch conditions mirror the
                        ' first-entry branches one for one, so a change to the field rules must be
                        ' made in both halves.
                        If DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' The new text is the current cell value followed by the separator and
                            ' the next numbered entry. The + between " " and vbCrLf joins two
                            ' strings, so it acts the same as &. All four fields filled, as the
                            ' second entry, adds a line break and then " 2、Toe -
                            ' PU-Soft-Thin-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Supplier blank in an appended entry. The separator is the same as in
                            ' every append branch. Only the field part changes, matching the
                            ' first-entry case for the same mix.
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Description blank. Appending part "Heel", name "TPR", remark
                            ' "Thick", supplier "XYZ" as the third entry adds a line break and
                            ' then " 3、Heel - TPR-Thick-XYZ".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Name blank in an appended entry. The entry text after the number
                            ' begins with the part and then the description, for example " 2、Heel
                            ' - Soft-Thin-ABC".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are kept. The appended line reads like "
                            ' 2、Heel - TPR-Hard".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("材料說明").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only name and supplier are kept, for example " 2、Heel - TPR-XYZ"
                            ' after the line break.
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only remark and supplier are kept, for example " 2、Heel -
                            ' Thick-XYZ".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("備註").Value & "-" & DataGridView3.Rows(LL).Cells("廠商").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is kept, so the appended line is the number, part, " -
                            ' " and the name, for example " 2、Heel - TPR".
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料名稱").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("材料說明").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString = "" Then
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("備註").Value
                        ElseIf DataGridView3.Rows(LL).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(LL).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(LL).Cells("備註").Value.ToString = "" And DataGridView3.Rows(LL).Cells("廠商").Value.ToString <> "" Then
                            ' Only the supplier is kept, for example " 2、Heel - XYZ". This branch
                            ' closes the set of fifteen, so only an all-blank row falls through to
                            ' the Else.
                            DataGridView1.Rows(R).Cells("UPPER").Value = DataGridView1.Rows(R).Cells("UPPER").Value & " " + vbCrLf & " " & Item & "、" & DataGridView3.Rows(LL).Cells("部件").Value & " - " & DataGridView3.Rows(LL).Cells("廠商").Value
                        Else
                            ' A later match with all four fields blank adds nothing, not even the
                            ' separator, and leaves Item unchanged for the next match.
                            Continue For
                        End If
                        ' This is reached only after an append branch ran. Three matches whose
                        ' middle one is all blank are therefore numbered 1 and 2, not 1 and 3.
                        Item = Item + 1
                    End If
                End If
            Next

        Next
        ' This runs once after every row has been filled. It puts the progress bar back to zero
        ' and clears 最終數 so the next run starts from nothing.
        JALRORIA.ToolStripProgressBar1.Value = 0
        全域變數.最終數 = 0
    End Sub
End Class
