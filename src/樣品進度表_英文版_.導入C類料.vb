Partial Public Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the BUCKLE cell of every DataGridView1 row with a numbered list built from the
    ''' DataGridView5 rows that share its 流水號. There is one line per match, in DataGridView5 row
    ''' order. Each line is the 部件 value, then " - ", then whichever of 材料名稱, 材料說明, 備註 and 廠商 are
    ''' non-empty, in that order and joined by "-". Example: 部件 "Strap" with only 材料名稱 "A" and 廠商
    ''' "B" filled gives "1、Strap - A-B".
    ''' </summary>
    Private Sub 導入C類料()
        ' Each DataGridView1 row scans all of DataGridView5, so the work grows with the product of
        ' the two row counts.
        For x = 0 To DataGridView1.Rows.Count - 1
            資料數 = DataGridView1.Rows.Count
            ' Called once per DataGridView1 row, after 資料數 is set to that grid's row count, which
            ' is the same value on every pass.
            主畫面.進度條()
            '導入c類料到主程式
            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = ""
            ' b is the number of the next line and also picks the path: overwrite while it is 1,
            ' append after that. It restarts at 1 for every DataGridView1 row.
            Dim b As Integer = 1
            ' The scan covers the whole of DataGridView5 and does not stop at the first match, so
            ' every row that shares this 流水號 adds a line, even when those rows are far apart. If
            ' DataGridView5 has no rows, the body never runs and BUCKLE keeps the "" written
            ' above.
            For y = 0 To DataGridView5.Rows.Count - 1
                ' Only DataGridView5 rows with an equal 流水號 contribute. All other rows leave the
                ' cell and b unchanged.
                If DataGridView1.Rows(x).Cells("流水號").Value = DataGridView5.Rows(y).Cells("流水號").Value Then
                    ' While b is 1, nothing has been written for this row yet, so the line
                    ' replaces the "" instead of being appended. Appending here would start the
                    ' cell with " " & vbCrLf & " ". Example: matches in the order [all four empty,
                    ' name N] leave b at 1 for the second match, which gives "1、P - N" with no
                    ' leading break.
                    If b = 1 Then
                        ' The fifteen branches cover every mix of filled and empty among the four
                        ' fields except all four empty. They are mutually exclusive, so their
                        ' order does not matter. And does not short-circuit, so all four cells are
                        ' read in every test. A cell whose Value is Nothing throws on ToString,
                        ' while DBNull reads as empty.
                        If Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' All four filled gives "1、part - name-description-note-supplier".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here 廠商 is empty and the other three are filled. Part P, name N,
                            ' description D and note R give "1、P - N-D-R". Nothing follows R,
                            ' because each "-" is written only in front of a field that is
                            ' present.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here 備註 is empty. Name N, description D and supplier S give "1、P -
                            ' N-D-S". The missing note leaves no doubled "-" between D and S.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here 材料說明 is empty. Name N, note R and supplier S give "1、P -
                            ' N-R-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here 材料名稱 is empty, so the text after " - " starts with the
                            ' description: "1、P - D-R-S". 部件 is written even when it holds an
                            ' empty string, which gives "1、 - D-R-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled: "1、P - N-D". Each condition
                            ' tests all four fields, so this branch is reached only when both note
                            ' and supplier are empty, not simply because the earlier branches
                            ' failed.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and note are filled: "1、P - N-R". A single "-" joins them,
                            ' however many empty columns lie between them in the fixed order.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only description and note are filled: "1、P - D-R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and supplier are filled: "1、P - N-S". Description and note
                            ' are both skipped, and one "-" still joins the two values.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only description and supplier are filled: "1、P - D-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only note and supplier are filled: "1、P - R-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is filled. With a single field, no "-" follows " - ":
                            ' "1、P - N".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the description is filled: "1、P - D".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the note is filled: "1、P - R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the supplier is filled: "1、P - S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("廠商").Value
                        Else
                            ' All four fields are empty. Continue For resumes the innermost loop,
                            ' the y loop, at its next row, so the increment below is skipped and b
                            ' stays 1. The next matching row with data therefore still takes the
                            ' overwrite path above.
                            Continue For
                        End If
                        ' b advances only for a matched row that wrote a line; one where all four
                        ' fields are empty is left out above and uses up no number.
                        b = b + 1
                    Else
                        ' Same fifteen combinations as above. The only difference is that the new
                        ' line is appended after the existing text instead of replacing it.
                        If Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Lines are joined with " " & vbCrLf & " ", so each earlier line ends
                            ' with a space and each later line starts with one. Example after two
                            ' matches: "1、Strap - A" & " " & vbCrLf & " 2、Buckle - B".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' From here on the old text is read back from the cell and used as the
                            ' prefix, so whatever the cell holds now comes before the new line.
                            ' With supplier empty, b = 2 and earlier text T, the result is T & " "
                            ' & vbCrLf & " 2、P - N-D-R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here the note is empty. As the third line, with b = 3, it adds the
                            ' break and then " 3、P - N-D-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                             DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                             Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                             Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here the description is empty. It appends " b、P - N-R-S" after the
                            ' break, where b is the current count.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                             Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                             Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                             Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Here the name is empty. The appended line reads " 2、P - D-R-S" when
                            ' it is the second item.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled. The appended line is " 2、P -
                            ' N-D" for a second item.
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("材料說明").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and note are filled. The appended line is " 2、P - N-R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only description and note are filled. The appended line is " 2、P -
                            ' D-R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only name and supplier are filled. The appended line is " 2、P -
                            ' N-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only description and supplier are filled. The appended line is " 2、P
                            ' - D-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only note and supplier are filled. The appended line is " 2、P -
                            ' R-S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("備註").Value & "-" & DataGridView5.Rows(y).Cells("廠商").Value
                        ElseIf Not DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is filled. A second item appends " 2、P - N" with no
                            ' trailing "-".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料名稱").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the description is filled. The appended line is " 2、P - D".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the note is filled. The appended line is " 2、P - R".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("備註").Value
                        ElseIf DataGridView5.Rows(y).Cells("材料名稱").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("材料說明").Value.ToString = "" And
                            DataGridView5.Rows(y).Cells("備註").Value.ToString = "" And
                            Not DataGridView5.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the supplier is filled. The appended line is " 2、P - S".
                            Me.DataGridView1.Rows(x).Cells("BUCKLE").Value = "" & Me.DataGridView1.Rows(x).Cells("BUCKLE").Value & " " & vbCrLf & " " & b & "、" & DataGridView5.Rows(y).Cells("部件").Value & " - " & DataGridView5.Rows(y).Cells("廠商").Value
                        Else
                            Continue For
                        End If
                        ' As on the first match, b advances only when a line was appended.
                        b = b + 1
                    End If
                End If
            Next
        Next
        ' Runs once, after every row is filled. It sets the progress bar on My.Forms.JALRORIA back
        ' to 0 and clears 最終數.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub

End Class
