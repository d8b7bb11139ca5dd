Partial Public Class 樣品進度表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the BUCKLE cell of every DataGridView1 row with a numbered list built from all
    ''' DataGridView5 rows that share its 流水號, kept in DataGridView5 order.
    ''' </summary>
    Private Sub 導入C類料()
        ' i indexes DataGridView1 rows. VB reads a For loop's end bound once, when the loop
        ' starts, so the row count is fixed before the first pass. If DataGridView1 has no rows,
        ' neither loop body runs and only the progress-bar reset after the loops takes effect.
        Dim i As Integer
        ' DataGridView5 is scanned in full for each row here, so the work grows with the product
        ' of the two row counts.
        For i = 0 To DataGridView1.Rows.Count - 1 '1 BOM的行數開始
            全域變數.資料數 = DataGridView1.Rows.Count
            全域變數.主畫面.進度條()
            ' Clearing first means a row with no matching 流水號 ends with an empty BUCKLE instead of
            ' keeping text from an earlier run.
            DataGridView1.Rows(i).Cells("BUCKLE").Value = ""
            ' Numbering restarts at 1 for every DataGridView1 row.
            Dim cn As Integer = 1 'C類料編號
            ' rr walks DataGridView5 by row index, and this bound is also read once each time the
            ' inner loop starts, so every DataGridView1 row gets one full scan. The 流水號 test below
            ' compares two cell objects with a late-bound =, so what counts as equal depends on
            ' the runtime types of both values. DataGridView5 is only read here; the only grid
            ' cells this method writes are in DataGridView1's BUCKLE column.
            For rr As Integer = 0 To Me.DataGridView5.Rows.Count - 1
                ' Every matching row is used, not just the first, so duplicate serial numbers add
                ' more entries to the list.
                If DataGridView1.Rows(i).Cells("流水號").Value = DataGridView5.Rows(rr).Cells("流水號").Value Then
                    ' The first match overwrites the cell, and every later match appends to it, so
                    ' this test must stay tied to cn being 1.
                    If cn = 1 Then
                        ' Each of the four cells must hold a value, because ToString on Nothing
                        ' throws, while a DBNull cell reads as "". The fifteen branches cover
                        ' every blank/non-blank mix except all four blank, and they never overlap,
                        ' so their order does not matter.
                        If DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' 部件 is always written, even when blank, followed by " - " and then
                            ' the non-blank fields among 材料名稱, 材料說明, 備註 and 廠商, in that order and
                            ' joined by "-". For example, part A with name B, blank description,
                            ' blank note and supplier D gives "1、A - B-D".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Supplier blank, the other three filled: the supplier and its leading
                            ' "-" are dropped, so part A with name B, description C and note E
                            ' gives "1、A - B-C-E". These tests use And, not AndAlso, so every
                            ' ToString call in a condition runs. A Nothing in any of the four
                            ' cells therefore throws even when an earlier comparison in the same
                            ' test has already failed.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Note blank, the other three filled: name, description and supplier
                            ' keep their fixed order. Part A with name B, description C and
                            ' supplier D gives "1、A - B-C-D". The blank note leaves no doubled "-"
                            ' in the text.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Description blank: name, note and supplier remain, so part A with
                            ' name B, note E and supplier D gives "1、A - B-E-D". A field holding
                            ' only spaces is not equal to "", so it counts as filled and its
                            ' spaces appear between two "-".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Name blank: the text after " - " starts with the description, so
                            ' part A with description C, note E and supplier D gives "1、A -
                            ' C-E-D". Only the four tested fields decide the branch. 部件 is never
                            ' tested and is written whatever it holds.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' The two-field cases start here. With only name and description
                            ' filled, part A with name B and description C gives "1、A - B-C".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Name and note only, so the note follows the name directly: part A
                            ' with name B and note E gives "1、A - B-E". cn is 1 throughout this
                            ' block, so every line written here starts with "1、".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Description and note only: part A with description C and note E
                            ' gives "1、A - C-E". The branch is picked from the text form of each
                            ' cell, so a numeric cell counts as filled unless its text is empty.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier only: part A with name B and supplier D gives "1、A
                            ' - B-D". The text does not show which fields were blank. Name B with
                            ' description D, or with note D, produces the same "A - B-D".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier only: part A with description C and
                            ' supplier D gives "1、A - C-D". The written pieces come from each
                            ' cell's Value through &, while the branch tests use ToString on the
                            ' same cells.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Note and supplier only: part A with note E and supplier D gives "1、A
                            ' - E-D". This is the last of the six two-field cases; the
                            ' single-field cases follow.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' When only one field is filled there is no "-", so part A with name B
                            ' alone gives "1、A - B".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Description alone: part A with description C gives "1、A - C". The "
                            ' - " is always written, so if 部件 holds an empty string the line reads
                            ' "1、 - C".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Note alone: part A with note E gives "1、A - E", with nothing joined
                            ' after it.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone, the last of the fifteen tests: part A with supplier
                            ' D gives "1、A - D". Any row that fails this test has all four fields
                            ' empty and falls to the Else.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("廠商").Value
                        Else
                            ' Continue For targets the innermost For, the rr loop. It skips the cn
                            ' increment, so BUCKLE keeps the "" written before the scan, and the
                            ' next matching row still writes as entry 1 and overwrites the cell.
                            Continue For
                        End If
                        ' The number is used up only when a line was written: a row with all four
                        ' fields blank is left out above.
                        cn = cn + 1
                    Else
                        ' These branches mirror the first-match ones above. The only difference is
                        ' that each entry is added after the existing text with " " & vbNewLine &
                        ' " " in between.
                        If DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' With "1、A - B-D" already in the cell, a second match with part C and
                            ' only note E turns it into "1、A - B-D " + newline + " 2、C - E".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Note filled, supplier blank: this block keeps the cell's current
                            ' text, then adds a space, vbNewLine (a carriage return and line
                            ' feed), another space, and the new entry. With cn at 2, part A with
                            ' name B, description C and note E adds " 2、A - B-C-E" on a new line.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Note blank: with cn at 3, part A with name B, description C and
                            ' supplier D adds " 3、A - B-C-D" after the separator. The cell value
                            ' is read back and concatenated on every append, so entries build up
                            ' in DataGridView5 order.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Description blank: with cn at 2, part A with name B, note E and
                            ' supplier D appends " 2、A - B-E-D".
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Name blank: the appended entry begins with the description straight
                            ' after " - ", as in " 2、A - C-E-D" for description C, note E and
                            ' supplier D.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Name and description only, appended as " 2、A - B-C". The separator
                            ' is built in the same expression as the entry, so a row that writes
                            ' nothing adds no separator either.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Name and note only: " 2、A - B-E" is appended after the separator.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Description and note only: " 2、A - C-E" is appended.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Name and supplier only: " 2、A - B-D" is appended. This block runs
                            ' only when cn is above 1, which happens only after a line was written
                            ' for this DataGridView1 row, so the cell already holds text here.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Description and supplier only: " 2、A - C-D" is appended.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Note and supplier only: " 2、A - E-D" is appended.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("備註").Value & "-" & DataGridView5.Rows(rr).Cells("廠商").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Name alone: " 2、A - B" is appended, with no "-" after the name.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料名稱").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Description alone: " 2、A - C" is appended. Numbers of two or more
                            ' digits simply widen the prefix, as in " 10、A - C" for the tenth
                            ' written entry.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("材料說明").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString <> "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString = "" Then
                            ' Note alone: " 2、A - E" is appended.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("備註").Value
                        ElseIf DataGridView5.Rows(rr).Cells("材料名稱").Value.ToString = "" And DataGridView5.Rows(rr).Cells("材料說明").Value.ToString = "" And DataGridView5.Rows(rr).Cells("備註").Value.ToString = "" And DataGridView5.Rows(rr).Cells("廠商").Value.ToString <> "" Then
                            ' Supplier alone: " 2、A - D" is appended. This is the last test in the
                            ' append block.
                            DataGridView1.Rows(i).Cells("BUCKLE").Value = DataGridView1.Rows(i).Cells("BUCKLE").Value & " " & vbNewLine & " " & cn & "、" & DataGridView5.Rows(rr).Cells("部件").Value & " - " & DataGridView5.Rows(rr).Cells("廠商").Value
                        Else
                            ' A later match with all four fields blank leaves the text exactly as
                            ' it was, with no trailing separator, and cn keeps its value. Three
                            ' matches for part A, with name B, then all blank, then name F, give
                            ' "1、A - B", then a line break, then " 2、A - F".
                            Continue For
                        End If
                        ' This increments after every written line, so printed numbers don't skip.
                        cn = cn + 1
                    End If
                End If
            Next
        Next
        ' Once every row has been processed, the progress bar is set back to 0 and 最終數 is cleared.
        JALRORIA.ToolStripProgressBar1.Value = 0
        全域變數.最終數 = 0
    End Sub

End Class
