Imports System.Data.OleDb
Imports System.IO.File
Partial Public Class 樣品進度表_英文版_
    Inherits Form

    ''' <summary>
    ''' Writes the SOCK LINING column of every DataGridView1 row from the DataGridView6 rows with
    ''' the same 流水號. Both grids must already be filled and hold the columns named below.
    ''' </summary>
    Private Sub 導入D類料()

        ' With no rows in DataGridView1 the loop is skipped and only the reset at the end runs.
        For b = 0 To DataGridView1.Rows.Count - 1
            資料數 = DataGridView1.Rows.Count
            ' The call runs before this row's cell is cleared, so it happens for every
            ' DataGridView1 row, whether or not that row has matches. 資料數 has just been set to the
            ' current DataGridView1 row count. 導入C類料 uses the same pattern, but reaches 主畫面
            ' directly rather than through 全域變數.
            Call 全域變數.主畫面.進度條()
            ' Clearing first means a sample with no matching rows ends with an empty cell rather
            ' than text from an earlier run. The first match then overwrites this value instead of
            ' appending to it.
            DataGridView1.Rows(b).Cells("SOCK LINING").Value = ""
            ' a is the item number for this sample's SOCK LINING text. Like b in 導入C類料, it also
            ' chooses the path: overwrite while it is 1, append once it is larger.
            Dim a As Integer
            ' In Visual Basic, a Dim inside a loop does not reset the variable on each pass, so
            ' this assignment is what restarts the numbering at 1 for every sample.
            a = 1
            ' With an empty DataGridView6, every sample keeps the "" set above. The loop runs to
            ' the last row so that matching rows need not be adjacent. Example: two rows with the
            ' same 流水號 at positions 0 and 5 become items 1 and 2.
            For i = 0 To DataGridView6.Rows.Count - 1
                ' Every DataGridView6 row is scanned for each sample, so all rows sharing its 流水號
                ' are listed, and their order in DataGridView6 sets the numbers. The values are
                ' compared as objects with =.
                If DataGridView1.Rows(b).Cells("流水號").Value = DataGridView6.Rows(i).Cells("流水號").Value Then

                    ' The branches cover every mix of the four fields except all four empty. Such
                    ' a row writes nothing and leaves a as it is, so the next item takes its number.
                    If a = 1 Then
                        ' Each field is tested through .Value.ToString, so a DBNull cell counts as
                        ' empty, while a cell whose Value is Nothing throws. And evaluates every
                        ' operand, so all four cells are read in each test.
                        If DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' The part is always written, even when it is empty, and is followed
                            ' by " - ". The other non-empty fields keep the fixed order name,
                            ' description, remark, supplier and are joined by a bare "-". For
                            ' example, part P with name N and supplier S gives "1、P - N-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Here 廠商 is empty. Name N, description D and note R give "1、P -
                            ' N-D-R", with no "-" after R.
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here 備註 is empty. Name N, description D and supplier S give "1、P -
                            ' N-D-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here 材料說明 is empty. Name N, note R and supplier S give "1、P -
                            ' N-R-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here 材料名稱 is empty, so the description comes right after " - ": "1、P
                            ' - D-R-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled: "1、P - N-D". Each test checks
                            ' all four fields, so this matches only when note and supplier are
                            ' both empty.
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only name and note are filled: "1、P - N-R". One "-" joins them, even
                            ' though the description between them in the fixed order is skipped.
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only description and note are filled: "1、P - D-R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only name and supplier are filled: "1、P - N-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only description and supplier are filled: "1、P - D-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only note and supplier are filled: "1、P - R-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is filled, so no "-" follows " - ": "1、P - N".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the description is filled: "1、P - D".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the note is filled: "1、P - R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only the supplier is filled: "1、P - S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("廠商").Value
                        Else
                            ' Continue For moves the innermost loop, the i loop, to its next row.
                            ' The cell keeps its "" and a stays 1, so the next matching row with
                            ' data still takes the overwrite path above.
                            Continue For
                        End If
                        ' a counts written items: a row with all four fields empty is left out
                        ' above and does not advance it.
                        a = a + 1
                    Else
                        ' When a is above 1, at least one item has been written, so the cell
                        ' already holds text. The tests match the a = 1 chain one for one, so each
                        ' mix of fields yields the same item text on both paths and only the
                        ' prefix differs. Changing an item's format means editing both chains.
                        If DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Each later item is appended after " " & vbCrLf & " ", so the cell
                            ' holds one item per line. Each earlier line ends in a space and each
                            ' new line begins with one. For example, a second item with only
                            ' remark R adds a line break then " 2、P - R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Here the supplier is empty. With a = 2 and earlier text T, the
                            ' result is T & " " & vbCrLf & " 2、P - N-D-R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value

                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here the note is empty. As a third item, with a = 3, it appends the
                            ' break and then " 3、P - N-D-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here the description is empty. It appends " a、P - N-R-S", where a is
                            ' the current count.
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Here the name is empty. A second item appends " 2、P - D-R-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled. It appends " 2、P - N-D".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("材料說明").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only name and note are filled. It appends " 2、P - N-R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only description and note are filled. It appends " 2、P - D-R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only name and supplier are filled. It appends " 2、P - N-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only description and supplier are filled. It appends " 2、P - D-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only note and supplier are filled. It appends " 2、P - R-S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("備註").Value & "-" & DataGridView6.Rows(i).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the name is filled. It appends " 2、P - N" with no trailing "-".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料名稱").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the description is filled. It appends " 2、P - D".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("材料說明").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString = "" Then
                            ' Only the note is filled. It appends " 2、P - R".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("備註").Value
                        ElseIf DataGridView6.Rows(i).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(i).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(i).Cells("備註").Value.ToString = "" And DataGridView6.Rows(i).Cells("廠商").Value.ToString <> "" Then
                            ' Only the supplier is filled. It appends " 2、P - S".
                            DataGridView1.Rows(b).Cells("SOCK LINING").Value = DataGridView1.Rows(b).Cells("SOCK LINING").Value & " " & vbCrLf & " " & a & "、" & DataGridView6.Rows(i).Cells("部件").Value & " - " & DataGridView6.Rows(i).Cells("廠商").Value
                        Else
                            ' This is the all-empty case on the append path. It goes to the next i
                            ' and leaves both the cell and a as they are. Example: matching rows
                            ' in the order [X, empty, Y] become items 1 and 2, and Y's line
                            ' follows X's directly.
                            Continue For
                        End If
                        ' As with the first item, the number advances only when text was appended.
                        a = a + 1
                    End If
                End If
            Next
        Next
        ' This goes through the default instance My.Forms.JALRORIA, so it resets the bar on that
        ' instance. It runs once, after all samples are done, together with the 最終數 reset.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0
    End Sub
End Class
