Imports System.Data.SqlClient
Imports System.IO

''' <summary>The program's kinds of SQL, through Mono's SqlClient against the SQL Server stand-in.</summary>
Public Class SqlServerStandInTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with 鞋型圖片資料庫 empty; the
    ''' tests that use other tables delete their own rows.
    ''' </summary>
    Public Sub New()
        Exec("DELETE FROM 鞋型圖片資料庫")
    End Sub

    <Fact>
    Public Sub ParameterisedLikeMatchesWholeValueIgnoringCase()
        Exec("INSERT INTO 鞋型圖片資料庫 (客戶, 形體號, 類別) VALUES (@a, @b, N'設計圖')", "@a", "Metoo", "@b", "AB-1")
        Exec("INSERT INTO 鞋型圖片資料庫 (客戶, 形體號, 類別) VALUES (@a, @b, N'照片')", "@a", "Metoo", "@b", "AB-12")
        ' With no wildcard, LIKE matches only the whole value, so 'ab-1' finds 'AB-1' in spite of
        ' the case but not 'AB-12'.
        Dim rows = Query("SELECT 形體號 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE @x", "@x", "ab-1")
        Assert.Equal({"AB-1"}, rows.AsEnumerable().Select(Function(r) r.Field(Of String)(0)).ToArray())
    End Sub

    <Fact>
    Public Sub TopOneOrderByDescTakesTheLargest()
        For Each n In {3, 11, 7}
            Exec("INSERT INTO 訂單控制表 (資料流水號, 訂單流水號) VALUES (@n, N'TOP')", "@n", n)
        Next
        ' TOP(1) with ORDER BY … DESC must yield the largest of 3, 11 and 7, which is 11; this
        ' holds only if the limit is applied after the ordering.
        Dim rows = Query("SELECT TOP(1) 資料流水號 FROM 訂單控制表 WHERE 訂單流水號 LIKE N'TOP' ORDER BY 資料流水號 DESC")
        ' The rows are deleted before the assertions, so a failing assertion does not leave them
        ' behind for the next test.
        Exec("DELETE FROM 訂單控制表 WHERE 訂單流水號 = 'TOP'")
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(11, rows.Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ChineseTextAndPictureBytesRoundTrip()
        Dim picture As Byte() = {0, 1, 2, 255, 254, 0}
        Exec("INSERT INTO 鞋型圖片資料庫 (客戶, 形體號, 類別, 圖片) VALUES (N'嘉麗', N'鞋-01', N'設計圖', @p)", "@p", picture)
        Dim rows = Query("SELECT 客戶, 圖片 FROM 鞋型圖片資料庫 WHERE 形體號 LIKE N'鞋-01' AND 類別 LIKE N'設計圖'")
        Assert.Equal("嘉麗", rows.Rows(0)("客戶"))
        Assert.Equal(picture, CType(rows.Rows(0)("圖片"), Byte()))
    End Sub

    <Fact>
    Public Sub OpenRowSetBulkStoresTheFileBytes()
        ' The quote in the file name is doubled in the SQL literal, so the test checks that the
        ' BULK path is read back with its quote restored.
        Dim file = Path.Combine(Path.GetTempPath(), "附件 O'1.bin")
        IO.File.WriteAllBytes(file, {9, 8, 7})
        Exec("INSERT INTO 訂單附件資料 (訂單流水號, 附件數, 圖片) SELECT @OrderNo, @AttachNo, BULKCOLUMN FROM OPENROWSET ( BULK '" & Replace(file, "'", "''") & "', SINGLE_BLOB) AS EMPLOYEEPICTURE", "@OrderNo", "BULK-1", "@AttachNo", "V01")
        Dim rows = Query("SELECT TOP(1) 圖片 FROM 訂單附件資料 WHERE 訂單流水號 LIKE @OrderNo AND 附件數 LIKE @AttachNo", "@OrderNo", "BULK-1", "@AttachNo", "V01")
        Exec("DELETE FROM 訂單附件資料 WHERE 訂單流水號 = 'BULK-1'")
        Assert.Equal(New Byte() {9, 8, 7}, CType(rows.Rows(0)(0), Byte()))
    End Sub

    <Fact>
    Public Sub BadStatementRaisesSqlException()
        ' The failure of an unknown table must reach the client as an error token, which SqlClient
        ' raises as SqlException.
        Assert.Throws(Of SqlException)(Function() Exec("SELECT 不存在 FROM 沒有這個表"))
    End Sub
End Class
