''' <summary>
''' These tests run the two settings dialogs by clicking their buttons and check what OK leaves in
''' the objects passed to SetData. FormSet is expected to write the item names in list order and the
''' output mode into ClsInitDataXml. FormSetGoods is expected to rebuild the caller's goods
''' collection from its list.
''' </summary>
Public Class FormSetTests
    Inherits WorkFolder

    <Fact>
    Public Sub SetStoresItemsInListOrderAndGoodsListMode()
        Dim initDataXml As New ClsInitDataXml()
        Using form As New FormSet()
            form.SetData(initDataXml)
            form.Show()
            ' The clicks pick items by index from ListBoxItem, reorder them and delete one. The
            ' expected result includes an empty name, and iOutputMode 1 from the goods-list
            ' button.
            form.ListBoxItem.SelectedIndex = 1
            form.btnAdd.PerformClick()
            form.ListBoxItem.SelectedIndex = 0
            form.btnAdd.PerformClick()
            form.btnAddAir.PerformClick()
            form.ListBox.SelectedIndex = 1
            form.btnUp.PerformClick()
            form.ListBoxItem.SelectedIndex = 2
            form.btnAdd.PerformClick()
            form.btnDel.PerformClick()
            form.rbtnGoodsList.PerformClick()
            form.btnOK.PerformClick()
        End Using

        Dim names = initDataXml.m_clsInitData.clsItemCollection.Select(Function(item) item.stName)
        Assert.Equal({"受注番号", "会社名", "", "商品一覧"}, names)
        Assert.Equal(1, initDataXml.m_clsInitData.clsInit.iOutputMode)
    End Sub

    <Fact>
    Public Sub SetGoodsStoresListedNames()
        Dim goods As New Collection(Of ClsInitGoods)()
        goods.Add(New ClsInitGoods() With {.stName = "みかん"})
        Using form As New FormSetGoods()
            ' The collection starts with みかん at index 0. Deleting index 0 removes it, so OK leaves
            ' only the two added names in the same collection.
            form.SetData(goods)
            form.Show()
            form.txtGoodsName.Text = "りんご"
            form.btnAdd.PerformClick()
            form.txtGoodsName.Text = "ぶどう"
            form.btnAdd.PerformClick()
            form.ListBox.SelectedIndex = 0
            form.btnDel.PerformClick()
            form.btnOK.PerformClick()
        End Using

        Assert.Equal({"りんご", "ぶどう"}, goods.Select(Function(item) item.stName))
    End Sub
End Class
