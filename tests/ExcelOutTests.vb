''' <summary>
''' These tests check the Excel output routines against the in-memory sheets. Each test builds
''' orders in memory and fills a fresh book by calling ClsExcelOut directly. It then reads back cell
''' values and line styles. Sheet1 is expected to hold the full order list under a title row, and
''' Sheet2 the chosen items and goods quantities.
''' </summary>
Public Class ExcelOutTests
    Inherits WorkFolder

    ''' <summary>
    ''' The goods are passed as name and quantity pairs. An odd number of strings would read past
    ''' the end of the array.
    ''' </summary>
    Private Shared Function NewOrder(ByVal stBango As String, ByVal stNamae As String, ParamArray goods As String()) As ClsRecodeData
        Dim recodeData As New ClsRecodeData()
        recodeData.SetData("受注番号", stBango)
        recodeData.SetData("名前(担当者名)", stNamae)
        recodeData.SetData("住所", "住所" & stBango)
        ' With Step 2, pair k goes into slot k. For example, strings 0 and 1 fill clsGoods(0).
        For index As Integer = 0 To goods.Length - 1 Step 2
            recodeData.clsGoods(index \ 2) = New ClsGoods() With {.strGoodsName = goods(index), .strSuryo = goods(index + 1)}
        Next
        Return recodeData
    End Function

    Private Shared Function NewBook() As Object
        Return CreateObject("Excel.Application").Workbooks.Add()
    End Function

    <Fact>
    Public Sub DataListWritesTitleRowEveryOrderAndBordersFromFiveOrders()
        Dim orders As New Collection(Of ClsRecodeData)()
        For index As Integer = 1 To 5
            orders.Add(NewOrder("10" & index, "名前" & index))
        Next
        Dim xlBook As Object = NewBook()
        ClsExcelOut.ExcelOutBefore(xlBook)
        ClsExcelOut.ExcelOutDataList(xlBook, orders)

        Dim xlSheet As Object = xlBook.Worksheets("Sheet1")
        ' The titles are expected in row 1 starting at column B, so column A is never checked.
        Assert.Equal("受注番号", xlSheet.Cells(1, 2).Value)
        Assert.Equal("名前(担当者名)", xlSheet.Cells(1, 5).Value)
        Assert.Equal("発送方法", xlSheet.Cells(1, 57).Value)
        Assert.Equal("101", xlSheet.Cells(2, 2).Value)
        Assert.Equal("名前5", xlSheet.Cells(6, 5).Value)
        Assert.Equal("住所105", xlSheet.Cells(6, 9).Value)
        ' Five orders fill rows 2 to 6, so row 7 must stay empty.
        Assert.Null(xlSheet.Cells(7, 2).Value)
        Assert.Equal(1, xlSheet.Cells(6, 2).Borders.LineStyle)

        ' This second book skips ExcelOutBefore and has only four orders. Its B2 is expected to
        ' have no line style.
        Dim fewBook As Object = NewBook()
        ClsExcelOut.ExcelOutDataList(fewBook, New Collection(Of ClsRecodeData)(orders.Take(4).ToList()))
        Assert.Null(fewBook.Worksheets("Sheet1").Cells(2, 2).Borders.LineStyle)
    End Sub

    <Fact>
    Public Sub DataSelectWritesItemsAndGoodsQuantitiesUnderTitlesInRowOne()
        Dim initDataXml As New ClsInitDataXml()
        With initDataXml.m_clsInitData
            For Each stName As String In {"受注番号", "商品一覧", "住所"}
                .clsItemCollection.Add(New ClsInitItem() With {.stName = stName})
            Next
            For Each stName As String In {"りんご", "みかん"}
                .clsGoodsCollection.Add(New ClsInitGoods() With {.stName = stName})
            Next
        End With
        Dim orders As New Collection(Of ClsRecodeData)()
        ' 最初の受注にない商品の欄は空のまま(商品名は1行目だけ)
        orders.Add(NewOrder("101", "山田", "りんご(赤)", "2"))
        orders.Add(NewOrder("102", "", "みかん", "4"))

        Dim xlBook As Object = NewBook()
        ClsExcelOut.ExcelOutDataSelect(xlBook, orders, initDataXml)
        Dim xlSheet As Object = xlBook.Worksheets("Sheet2")
        ' The goods names from the settings fill columns C and D in row 1, following the
        ' order-number column.
        Assert.Equal({"りんご", "みかん"}, {xlSheet.Cells(1, 3).Value, xlSheet.Cells(1, 4).Value})
        Assert.Equal({"101", "2", Nothing, "住所101"}, {xlSheet.Cells(2, 2).Value, xlSheet.Cells(2, 3).Value, xlSheet.Cells(2, 4).Value, xlSheet.Cells(2, 6).Value})
        Assert.Equal({"102", Nothing, "4"}, {xlSheet.Cells(3, 2).Value, xlSheet.Cells(3, 3).Value, xlSheet.Cells(3, 4).Value})

        ' 削除以外のみ出力: 名前のない受注は出さない
        initDataXml.m_clsInitData.clsInit.iOutputMode = 1
        Dim namedBook As Object = NewBook()
        ClsExcelOut.ExcelOutDataSelect(namedBook, orders, initDataXml)
        Assert.Null(namedBook.Worksheets("Sheet2").Cells(3, 2).Value)
    End Sub
End Class
