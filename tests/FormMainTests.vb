Public Class FormMainTests
    Inherits WorkFolder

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
        Dim stCsv As String = Path.Combine(m_strFolder, "Sales.csv")
        File.WriteAllLines(stCsv, {
            "受注番号,名前(担当者名),住所,商品名,型番,単価,数量,ほか",
            "101,山田太郎,""東京都港区1-2,3F"",りんご,A-1,100,2,x",
            "101,山田太郎,""東京都港区1-2,3F"",みかん,B-2,50,3,x",
            "102,佐藤次郎,大阪市,りんご,A-1,100,5,y",
            "103,鈴木花子,札幌市,ぶどう,C-3,300,1,z"}, Text.Encoding.GetEncoding("Shift_JIS"))
        Using form As New FormMain()
            form.Show()
            form.txtInputFile.Text = stCsv
            form.btnImport.PerformClick()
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
            Assert.Equal("5", orders(1).clsGoods(0).strSuryo)

            form.txtInputFile.Text = Path.Combine(m_strFolder, "none.csv")
            form.btnImport.PerformClick()
            Assert.StartsWith("入力元ファイルがありません", form.lblMessage.Text)
        End Using
        Dim storedXml As New ClsRecodeDataXml()
        storedXml.Deserialize()
        Assert.Equal(3, storedXml.m_RecodeData.clsRecodeDataCollection.Count)
    End Sub
End Class
