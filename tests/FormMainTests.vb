''' <summary>
''' These tests drive FormMain through its buttons inside a temporary work folder and check what
''' reaches Setting.xml, Data.xml and the output file. ImportSales writes a small Shift_JIS CSV and
''' imports it. The other tests then reload the stored XML, or read the text file written by the
''' Excel stub. Each test relies on Load having read whatever settings were saved beforehand.
''' </summary>
Public Class FormMainTests
    Inherits WorkFolder

    ' 3件の受注: 101は2行で2商品、住所に「,」を含む
    Private Sub ImportSales(ByVal form As FormMain)
        ' The CSV is written in Shift_JIS to match the import. The quoted address checks that a
        ' comma inside quotes stays in one field.
        Dim stCsv As String = Path.Combine(m_strFolder, "Sales.csv")
        File.WriteAllLines(stCsv, {
            "受注番号,受注日,名前(担当者名),住所,商品名,型番,単価,数量,ほか",
            "101,2026/12/01,山田太郎,""東京都港区1-2,3F"",りんご,A-1,100,2,x",
            "101,2026/12/01,山田太郎,""東京都港区1-2,3F"",みかん,B-2,50,3,x",
            "102,2026/12/02,佐藤次郎,大阪市,りんご,A-1,100,5,y",
            "103,2026/12/20,鈴木花子,札幌市,ぶどう,C-3,300,1,z"}, Text.Encoding.GetEncoding("Shift_JIS"))
        form.txtInputFile.Text = stCsv
        form.btnImport.PerformClick()
    End Sub

    <Fact>
    Public Sub ButtonSavesWindowValuesToSettings()
        Using form As New FormMain()
            form.Show()
            form.txtStartNo.Text = "5"
            form.txtEndNo.Text = "9"
            form.txtStartDay.Text = "2026/01/01"
            form.txtOutputFile.Text = "集計"
            form.rbtnDay.Checked = True
            form.btnImport.PerformClick()
        End Using

        Dim initDataXml As New ClsInitDataXml()
        initDataXml.Deserialize()
        With initDataXml.m_clsInitData.clsInit
            Assert.Equal(5, .iStartNo)
            Assert.Equal(9, .iEndNo)
            Assert.Equal("2026/01/01", .stStartDay)
            Assert.Equal("集計", .stOutputFile)
            Assert.Equal(1, .iRangeMode)
        End With
    End Sub

    <Fact>
    Public Sub ImportReadsOrdersWithGoodsAndKeepsThemWhenFileIsMissing()
        Using form As New FormMain()
            form.Show()
            ImportSales(form)
            ' Four data rows give three orders, because the two 101 rows merge.
            Assert.Equal("3件の受注を取り込みました。", form.lblMessage.Text)

            Dim recodeDataXml As New ClsRecodeDataXml()
            recodeDataXml.Deserialize()
            Dim orders = recodeDataXml.m_RecodeData.clsRecodeDataCollection
            Assert.Equal({"101", "102", "103"}, orders.Select(Function(order) order.st_Bango))
            Assert.Equal("東京都港区1-2,3F", orders(0).GetData("住所"))
            Assert.Equal("佐藤次郎", orders(1).st_Namae)
            Dim goods = orders(0).clsGoods.Where(Function(item) item IsNot Nothing).ToArray()
            Assert.Equal({"りんご", "みかん"}, goods.Select(Function(item) item.strGoodsName))
            Assert.Equal({"A-1,100,2", "B-2,50,3"}, goods.Select(Function(item) item.strGoodsNo & "," & item.strTanka & "," & item.strSuryo))
            ' Order 102 has one goods line, so it sits in slot 0.
            Assert.Equal("5", orders(1).clsGoods(0).strSuryo)

            form.txtInputFile.Text = Path.Combine(m_strFolder, "none.csv")
            form.btnImport.PerformClick()
            Assert.StartsWith("入力元ファイルがありません", form.lblMessage.Text)
        End Using
        ' After the failed import, Data.xml is read fresh and must still hold the three orders.
        Dim storedXml As New ClsRecodeDataXml()
        storedXml.Deserialize()
        Assert.Equal(3, storedXml.m_RecodeData.clsRecodeDataCollection.Count)
    End Sub

    <Fact>
    Public Sub OutputLeavesOrdersOutsideTheRangeOutOfSheetTwoOnly()
        Dim initDataXml As New ClsInitDataXml()
        ' The settings are saved before the form opens so that Load reads this one-item list.
        initDataXml.m_clsInitData.clsItemCollection.Add(New ClsInitItem() With {.stName = "受注番号"})
        initDataXml.Serialize()
        Dim stOutputFile As String = Path.Combine(m_strFolder, "出力.xls")

        Using form As New FormMain()
            form.Show()
            ImportSales(form)
            form.txtStartNo.Text = "102"
            form.txtEndNo.Text = "102"
            form.txtStartDay.Text = "2026/12/01"
            form.txtEndDay.Text = "2026/12/10"
            form.txtOutputPath.Text = m_strFolder
            form.txtOutputFile.Text = "出力"
            form.btnOutput.PerformClick()
            Assert.Equal(stOutputFile & " に出力しました。", form.lblMessage.Text)
            ' Sheet1 lists all three orders. The empty string is Sheet2's first row, and only 102
            ' falls inside the number range 102 to 102.
            Assert.Equal({"受注番号", "101", "102", "103", "Sheet2", "", "102"}, SecondColumn(stOutputFile))

            form.rbtnDay.Checked = True
            form.btnOutput.PerformClick()
            ' In date mode, 101 and 102 fall inside the day range and 103's day is after the end,
            ' so 101 and 102 are listed.
            Assert.Equal({"受注番号", "101", "102", "103", "Sheet2", "", "101", "102"}, SecondColumn(stOutputFile))
        End Using
    End Sub

    ' 出力ファイルの Sheet1 以降の各行の B 列(シート名の行はその名前)
    Private Shared Function SecondColumn(ByVal stFile As String) As String()
        Dim lines As String() = File.ReadAllLines(stFile)
        Assert.Equal("Sheet1", lines(0))
        ' The "Sheet1" line is skipped. Lines without a tab are sheet names and are returned
        ' whole.
        Return lines.Skip(1).Select(Function(line) If(line.Contains(vbTab), line.Split(vbTab)(1), line)).ToArray()
    End Function
End Class
