' Fills the OTHER column of DataGridView1 with a numbered list of material entries taken from
' DataGridView8. Rows of the two grids are paired when their 流水號 values are equal. Each matching
' DataGridView8 row adds one line, built from its 部件 and whichever of 材料名稱, 材料說明, 備註 and 廠商 are
' non-empty. Progress is passed through the shared 全域變數 members and 主畫面.進度條() once per
' DataGridView1 row. After both loops finish, the progress bar on JALRORIA and 全域變數.最終數 are reset.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class 樣品進度表_英文版_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every DataGridView1 row is compared with every DataGridView8 row, so the work grows with the
    ''' product of the two row counts; for example, 50 rows against 400 rows means 20,000 key
    ''' comparisons. The only grid cells written are the OTHER cells of DataGridView1.
    ''' </summary>
    Private Sub 導入F類料()

        ' 全域變數.資料數 is set to the same row count on every pass, and 進度條() is called once per
        ' DataGridView1 row before that row's matching starts.
        For INDEX1 = 0 To DataGridView1.Rows.Count - 1
            全域變數.資料數 = DataGridView1.Rows.Count
            全域變數.主畫面.進度條()
            ' OTHER is cleared first for two reasons: a rerun does not add new entries after old
            ' text, and a row with no match in DataGridView8 ends up with an empty string instead
            ' of a stale value.
            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = ""
            ' aclass is both the next entry number and the flag that separates the first entry
            ' from later ones. While it is 1, the text is assigned outright; once an entry has
            ' been written, later entries are appended. It restarts at 1 for each DataGridView1
            ' row.
            Dim aclass As Integer = 1

            ' DataGridView8 is scanned in row order, so entries are numbered in the order their
            ' rows appear there and are not sorted by any field.
            For INDEX2 = 0 To DataGridView8.Rows.Count - 1
                ' Rows pair up only when their 流水號 cell values compare equal. A DataGridView8 row
                ' whose 流水號 matches no DataGridView1 row is never used.
                If DataGridView1.Rows(INDEX1).Cells("流水號").Value = DataGridView8.Rows(INDEX2).Cells("流水號").Value Then


                    ' First-entry branch: it replaces the empty string set above instead of
                    ' appending, so the OTHER text never begins with a line break.
                    If aclass = 1 Then
                        ' The fifteen tests cover every pattern of non-empty fields, starting with
                        ' all four filled and ending with single fields. Each builds "number、部件 -
                        ' " and then joins only the non-empty fields with "-", always in the order
                        ' 材料名稱, 材料說明, 備註, 廠商. An empty field therefore leaves no doubled dash.
                        ' Because the tests use And, every test reads all four cells. 部件 is never
                        ' tested and is always included.
                        If DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Example: with 部件 "A" and the four fields "X", "Y", "R", "V", the
                            ' cell becomes "1、A - X-Y-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 廠商 is empty, so the last dash is dropped as well: "1、A -
                            ' X-Y-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 備註 is empty, so 廠商 follows 材料說明 directly: "1、A - X-Y-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料說明 is empty: "1、A - X-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料名稱 is empty, so the entry starts at 材料說明: "1、A - Y-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Two trailing fields are empty: "1、A - X-Y".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 材料名稱 and 備註 are filled: "1、A - X-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 材料說明 and 備註 are filled: "1、A - Y-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料名稱 and 廠商 are filled: "1、A - X-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料說明 and 廠商 are filled: "1、A - Y-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 備註 and 廠商 are filled: "1、A - R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' With a single field there is no "-" after " - ": "1、A - X". An empty
                            ' 部件 still gives the separator, as in "1、 - X".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 材料說明 is filled: "1、A - Y".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 備註 is filled: "1、A - R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 廠商 is filled: "1、A - V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("廠商").Value
                        Else
                            ' This is reached only when all four fields are empty. Continue For
                            ' moves the inner DataGridView8 loop on, not the outer loop. aclass
                            ' stays 1, so the next non-empty match is still treated as the first
                            ' entry and overwrites the cell.
                            Continue For
                        End If
                        ' The counter advances only after a branch wrote a line. A matched row with
                        ' all four fields empty is left out above and uses up no number.
                        aclass = aclass + 1

                    Else
                        ' Later-entry branch: it uses the same fifteen patterns and the same field
                        ' order as the first-entry branch. The only difference is that each result
                        ' is appended to the existing OTHER text.
                        If DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Each later entry is joined with " " & vbCrLf & " ", so the cell
                            ' holds one entry per line, with a space before each break and a space
                            ' at the start of each new line. Example: after "1、A - X-Y", a second
                            ' match with 部件 "B" and all four fields filled adds a line " 2、B -
                            ' X-Y-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' Only 廠商 is empty: the appended line is " 2、B - X-Y-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 備註 is empty: " 2、B - X-Y-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料說明 is empty: " 2、B - X-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Only 材料名稱 is empty: " 2、B - Y-R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' 材料名稱 and 材料說明 are filled: " 2、B - X-Y".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' 材料名稱 and 備註 are filled: " 2、B - X-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' 材料說明 and 備註 are filled: " 2、B - Y-R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' 材料名稱 and 廠商 are filled: " 2、B - X-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' 材料說明 and 廠商 are filled: " 2、B - Y-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' 備註 and 廠商 are filled: " 2、B - R-V".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("備註").Value & "-" & DataGridView8.Rows(INDEX2).Cells("廠商").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' A single 材料名稱 appends " 2、B - X" with no trailing dash.
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料名稱").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' A single 材料說明 appends " 2、B - Y".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("材料說明").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString <> "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString = "" Then
                            ' A single 備註 appends " 2、B - R".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("備註").Value

                        ElseIf DataGridView8.Rows(INDEX2).Cells("材料名稱").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("材料說明").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("備註").Value.ToString = "" And DataGridView8.Rows(INDEX2).Cells("廠商").Value.ToString <> "" Then
                            ' Example: if OTHER holds "1、A - X-Y" and the next match has 部件 "B"
                            ' with only 廠商 "W", the cell becomes "1、A - X-Y ", then a line break,
                            ' then " 2、B - W".
                            DataGridView1.Rows(INDEX1).Cells("OTHER").Value = DataGridView1.Rows(INDEX1).Cells("OTHER").Value & " " & vbCrLf & " " & CType(aclass, String) & "、" & DataGridView8.Rows(INDEX2).Cells("部件").Value & " - " & DataGridView8.Rows(INDEX2).Cells("廠商").Value
                        Else
                            ' Same all-empty case as in the first-entry branch. No line is added,
                            ' the text already in OTHER stays as it was, and the next entry keeps
                            ' the current number.
                            Continue For
                        End If
                        ' This runs once per appended entry, so the next one gets the following
                        ' number.
                        aclass = aclass + 1
                    End If


                End If


            Next

        Next

        ' After all rows are processed, the progress bar on the default instance of the JALRORIA
        ' form is set back to 0 and 最終數 is cleared. This happens once, after the loops, not per
        ' row.
        My.Forms.JALRORIA.ToolStripProgressBar1.Value = 0
        全域變數.最終數 = 0
    End Sub


End Class
