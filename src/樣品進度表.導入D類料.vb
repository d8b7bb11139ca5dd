Partial Public Class 樣品進度表
    Inherits Form

    ''' <summary>
    ''' Rebuilds the SOCK LINING cell of every row in DataGridView1 from the DataGridView6 rows that
    ''' share its 流水號. Each matching row becomes one numbered line, and the shared progress bar is
    ''' driven while this runs.
    ''' </summary>
    Private Sub 導入D類料()
        ' Every sample row scans all of DataGridView6, so the work grows as sample rows times
        ' material rows.
        For ix = 0 To DataGridView1.Rows.Count - 1

            資料數 = DataGridView1.Rows.Count

            ' 資料數 is assigned just before this call on every pass, and the row count it holds does
            ' not change inside the loop.
            主畫面.進度條()

            ' Cleared first so that a sample with no matching material rows, or whose only matches
            ' have all four fields empty, shows no text left from an earlier run.
            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = ""

            ' Numbering restarts at 1 for each sample row and advances once per written
            ' DataGridView6 row, in that grid's row order. Re-sorting DataGridView6 therefore
            ' renumbers the lines.
            Dim 計 As Integer = 1
            ' y walks DataGridView6 by index, and its end bound is read once each time this loop
            ' starts, so every DataGridView1 row gets one full scan. The 流水號 test compares two
            ' cell objects with a late-bound =, so equality depends on the runtime types of both
            ' values. DataGridView6 is only read; the only grid cells this method writes are in
            ' the SOCK LINING column of DataGridView1.
            For y = 0 To DataGridView6.Rows.Count - 1
                ' Rows are linked only by equal 流水號 values, and a sample can collect any number of
                ' material lines.
                If DataGridView1.Rows(ix).Cells("流水號").Value = DataGridView6.Rows(y).Cells("流水號").Value Then
                    ' The first match overwrites the cell and later matches append to it, so the
                    ' text does not start with a line break when the first match produces output.
                    If 計 = 1 Then
                        ' The fifteen branches cover every mix of filled and empty among 材料名稱,
                        ' 材料說明, 備註 and 廠商. Each writes only the filled ones, in that fixed order,
                        ' joined by "-", after 部件 and " - ". For 部件 "A", 材料名稱 "B" and 備註 "C" with
                        ' the others empty, the line is "1、A - B-C". A DBNull cell reads as ""
                        ' through ToString, but a cell whose Value is Nothing makes ToString
                        ' throw. When all four are empty no branch runs: nothing is written and 計
                        ' stays, so the next line takes this number.
                        If DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' All four filled, the longest form: part A with name B, description
                            ' C, note E and supplier D gives "1、A - B-C-E-D", with four "-" joins
                            ' after the " - ". The conditions use And rather than AndAlso, so
                            ' every ToString call in a test runs. One Nothing cell among the four
                            ' throws even when an earlier comparison has already failed.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the supplier empty: part A with name B, description C and note
                            ' E gives "1、A - B-C-E". A field holding only spaces is not equal to
                            ' "", so it counts as filled and its spaces are written.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the note empty: part A with name B, description C and supplier
                            ' D gives "1、A - B-C-D".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the description empty: the note moves up next to the name, so
                            ' name B, note E and supplier D give "1、A - B-E-D".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the name empty: the text after " - " starts with the
                            ' description, so description C, note E and supplier D give "1、A -
                            ' C-E-D". 部件 is never tested and is written whatever it holds.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' First of the six two-field cases. Name B and description C give "1、A
                            ' - B-C".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Name and note: name B and note E give "1、A - B-E". The text does not
                            ' record which fields were empty, so name B with description E would
                            ' read the same.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Description and note: description C and note E give "1、A - C-E".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier: name B and supplier D give "1、A - B-D". The
                            ' written pieces come from each cell's Value through &, while the
                            ' tests use ToString on the same cells.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier: description C and supplier D give "1、A -
                            ' C-D".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Note and supplier, the last two-field case: note E and supplier D
                            ' give "1、A - E-D".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Name alone: "1、A - B", with no "-" because there is nothing to join.
                            ' When 部件 is an empty string the line reads "1、 - B", since " - " is
                            ' always written.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Description alone: description C gives "1、A - C".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Note alone: note E gives "1、A - E".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone: supplier D gives "1、A - D". A row that fails this
                            ' last test has all four fields empty and reaches the Else.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("廠商").Value
                        Else
                            ' Continue For targets the innermost For, the y loop, so the 計
                            ' increment is skipped and the next DataGridView6 row is tried. The
                            ' cell still holds the "" set before the scan, and the next matching
                            ' row overwrites it as entry 1.
                            Continue For
                        End If
                        ' A part with all four fields empty is left out above and uses up no number.
                        計 = 計 + 1
                    Else

                        ' Same fifteen cases as the first-match block. Only the leading separator
                        ' and the append differ.
                        If DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Each later line is joined with " " & vbNewLine & " ", so every
                            ' earlier line ends with a space and each new line starts with one.
                            ' For example, "1、A - B" is followed on the next line by " 2、D - E".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value
                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Only the supplier empty, appended: the cell's current text is read
                            ' back and extended. vbNewLine is a carriage return and line feed, so
                            ' with 計 at 2, name B, description C and note E produce the earlier
                            ' text, a space, a line break, a space, then "2、A - B-C-E".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the note empty: " 2、A - B-C-D" is appended. Because each append
                            ' rebuilds the whole string from the current cell value, entries stay
                            ' in DataGridView6 scan order.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the description empty: " 2、A - B-E-D" is appended for name B,
                            ' note E and supplier D.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Only the name empty: the appended entry begins with the description,
                            ' as in " 2、A - C-E-D".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Name and description: " 2、A - B-C" is appended. The separator is
                            ' part of the same expression, so a row that writes nothing adds no
                            ' separator.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("材料說明").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Name and note: " 2、A - B-E" is appended.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Description and note: " 2、A - C-E" is appended.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier: " 2、A - B-D" is appended. 計 is above 1 only after
                            ' a line was written for this sample row, so the cell already has text
                            ' here.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier: " 2、A - C-D" is appended.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Note and supplier: " 2、A - E-D" is appended.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("備註").Value & "-" & DataGridView6.Rows(y).Cells("廠商").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString <> "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Name alone: " 2、A - B" is appended, ending without a "-".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料名稱").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString <> "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Description alone: " 2、A - C" is appended. From the tenth written
                            ' line on, the prefix widens, as in " 10、A - C".
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("材料說明").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString <> "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString = "" Then
                            ' Note alone: " 2、A - E" is appended.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("備註").Value

                        ElseIf DataGridView6.Rows(y).Cells("材料名稱").Value.ToString = "" And DataGridView6.Rows(y).Cells("材料說明").Value.ToString = "" And DataGridView6.Rows(y).Cells("備註").Value.ToString = "" And DataGridView6.Rows(y).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone: " 2、A - D" is appended. This is the last test in the
                            ' append block.
                            DataGridView1.Rows(ix).Cells("SOCK LINING").Value = DataGridView1.Rows(ix).Cells("SOCK LINING").Value & " " & vbNewLine & " " & 計 & "、" & DataGridView6.Rows(y).Cells("部件").Value & " - " & DataGridView6.Rows(y).Cells("廠商").Value
                        Else
                            ' A later all-empty match leaves the cell untouched, with no dangling
                            ' separator, and 計 keeps its value. Three matches for part A, with
                            ' name B, then all empty, then name F, give "1、A - B" and, on the next
                            ' line, " 2、A - F". The skipped row uses no number.
                            Continue For
                        End If
                        計 = 計 + 1
                    End If

                End If
            Next
        Next
        ' Once every row has been processed, the progress bar is set back to 0 and 最終數 is cleared.
        JALRORIA.ToolStripProgressBar1.Value = 0
        最終數 = 0

    End Sub
End Class
