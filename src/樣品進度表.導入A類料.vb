Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the UPPER text of every row in DataGridView1 as a numbered material list. Each
    ''' material comes from a DataGridView3 row with the same 流水號, taken in DataGridView3 row order.
    ''' Rows with no match end up with an empty UPPER.
    ''' </summary>
    Private Sub 導入A類料()

        '''''''''導入A類料'''''''''
        For 行 = 0 To DataGridView1.Rows.Count - 1
            全域變數.資料數 = DataGridView1.Rows.Count
            全域變數.主畫面.進度條()
            ' Cleared first so a rerun does not keep the previous list. Without this, a row that
            ' no longer has any match would keep its old text, and the append branch would add
            ' onto stale content.
            DataGridView1.Rows(行).Cells("UPPER").Value = ""
            ' Numbering restarts at 1 for every order row. It counts the matching DataGridView3
            ' rows seen so far, not the entries actually written.
            Dim 料號 As Integer = 1
            ' Every DataGridView3 row is scanned for every DataGridView1 row, so matching rows do
            ' not have to be next to each other. The work grows with the product of the two row
            ' counts.
            For 行2 = 0 To DataGridView3.Rows.Count - 1


                ' The two grids are linked only by 流水號. Every DataGridView3 row with an equal
                ' value is added to this order's list.
                If DataGridView1.Rows(行).Cells("流水號").Value = DataGridView3.Rows(行2).Cells("流水號").Value Then
                    ' The first written match overwrites UPPER, and later matches append to it. A
                    ' match with all four fields empty writes nothing and leaves 料號 as it is.
                    If 料號 = 1 Then


                        ' The fifteen branches cover every mix of empty and non-empty name,
                        ' description, remark and supplier, and only the non-empty ones are
                        ' joined. The part is always written, even when empty, followed by " - ".
                        ' The remaining fields are joined with "-" in the fixed order name,
                        ' description, remark, supplier. Example: number 1, part "Sole", name
                        ' "EVA", description empty, remark empty, supplier "S1" gives "1、Sole -
                        ' EVA-S1".
                        If DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Each test reads the cell through Value.ToString, so a DBNull cell
                            ' counts as empty, while a whitespace-only cell counts as filled and
                            ' keeps its dash. A cell whose Value is Nothing throws here. Example
                            ' with every field filled: number 1, part "Upper", name "Mesh",
                            ' description "Black", remark "2mm", supplier "S1" gives "1、Upper -
                            ' Mesh-Black-2mm-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' With the supplier empty, the last "-" goes too, so the text never
                            ' ends in a dash. The same row as above without "S1" gives "1、Upper -
                            ' Mesh-Black-2mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Each condition fixes all four fields, so exactly one branch can be
                            ' true and the order of the ElseIf chain does not change the result.
                            ' With the remark empty, the example row gives "1、Upper -
                            ' Mesh-Black-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' With the description empty, the remark follows the name directly:
                            ' "1、Upper - Mesh-2mm-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' With the name empty, the first filled field comes straight after " -
                            ' ", so no leading dash appears: "1、Upper - Black-2mm-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Only name and description are filled, giving "1、Upper - Mesh-Black".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Name and remark only, joined by one dash: "1、Upper - Mesh-2mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Description and remark only: "1、Upper - Black-2mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier only, with no empty slot between them: "1、Upper -
                            ' Mesh-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier only: "1、Upper - Black-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Remark and supplier only: "1、Upper - 2mm-S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' When all four fields are empty no branch matches and nothing is
                            ' written. Continue For then skips raising 料號, so no number is lost.
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Description alone, with nothing after it: "1、Upper - Black".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Remark alone: "1、Upper - 2mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone gives "1、Upper - S1". The part cell is never tested,
                            ' so if it is empty the same row gives "1、 - S1".
                            DataGridView1.Rows(行).Cells("UPPER").Value = 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("廠商").Value

                        Else
                            ' Continue For moves to the next iteration of the innermost loop,
                            ' which scans DataGridView3 rows, so the same order row goes on being
                            ' scanned. 料號 stays at 1, so the next match with a filled field still
                            ' takes the overwrite path.
                            Continue For
                        End If

                        ' A part with all four fields empty is left out above and uses up no number.
                        料號 = 料號 + 1
                    Else

                        ' Same fifteen combinations as the first entry, but each one is appended
                        ' to the existing text behind " " & vbCrLf & " ". Example: "1、Upper -
                        ' Mesh" followed by the second entry gives "1、Upper - Mesh \r\n 2、Sole -
                        ' EVA". So every line ends with a space and every later line starts with
                        ' one.
                        If DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Rebuilds the whole text from the cell's current Value on every
                            ' append. Example: UPPER holds "1、Upper - Mesh" and 料號 is 2, and a
                            ' part "Sole" with "EVA", "White", "3mm", "S2" gives "1、Upper - Mesh
                            ' \r\n 2、Sole - EVA-White-3mm-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' The Integer 料號 becomes its decimal text through &, so the tenth
                            ' entry starts with "10、" and the numbers are not padded. Without a
                            ' supplier, the same second entry reads " 2、Sole - EVA-White-3mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value


                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Remark empty: the appended line is " 2、Sole - EVA-White-S2", and the
                            ' previous line gains a trailing space before the break.
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Description empty: the appended line is " 2、Sole - EVA-3mm-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Name empty: the appended line starts straight with the description,
                            ' " 2、Sole - White-3mm-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Name and description only: the appended line is " 2、Sole -
                            ' EVA-White".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("材料說明").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Name and remark only: " 2、Sole - EVA-3mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier only: " 2、Sole - EVA-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Description and remark only: " 2、Sole - White-3mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier only: " 2、Sole - White-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Remark and supplier only: " 2、Sole - 3mm-S2".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("備註").Value & "-" & DataGridView3.Rows(行2).Cells("廠商").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Name alone: " 2、Sole - EVA". An entry whose filled fields are all
                            ' whitespace still lands in one of these branches and uses up a
                            ' number.
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料名稱").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Description alone: " 2、Sole - White".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("材料說明").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString <> "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString = "" Then
                            ' Remark alone: " 2、Sole - 3mm".
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("備註").Value

                        ElseIf DataGridView3.Rows(行2).Cells("材料名稱").Value.ToString = "" And DataGridView3.Rows(行2).Cells("材料說明").Value.ToString = "" And DataGridView3.Rows(行2).Cells("備註").Value.ToString = "" And DataGridView3.Rows(行2).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone: " 2、Sole - S2". As in the overwrite branches, an
                            ' empty part still leaves " - " in place.
                            DataGridView1.Rows(行).Cells("UPPER").Value = DataGridView1.Rows(行).Cells("UPPER").Value & " " & vbCrLf & " " & 料號 & "、" & DataGridView3.Rows(行2).Cells("部件").Value & " - " & DataGridView3.Rows(行2).Cells("廠商").Value

                        Else
                            ' An all-empty part appends nothing, so the separator is not added
                            ' either and no blank line appears. Skipping the increment below keeps
                            ' the numbers consecutive: parts filled, empty, filled are numbered 1
                            ' and 2.
                            Continue For
                        End If
                        料號 = 料號 + 1
                    End If
                End If

            Next

        Next
        ' Runs only after every row is done, so the bar empties once at the end instead of after
        ' each order.
        JALRORIA.ToolStripProgressBar1.Value = 0

        全域變數.最終數 = 0


    End Sub

End Class
