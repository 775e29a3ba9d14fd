' Shows a dialog for editing an ordered list of item names and an output-mode switch held in a
' shared ClsInitDataXml. SetData must run before the form loads, because the Load handler reads
' the collection it stores. All edits happen in the ListBox alone and are copied back into the
' shared collection only when OK is clicked. The goods-list radio button adds or removes a fixed
' "商品一覧" entry. Goods editing is written out at once through Serialize.
Imports System.Collections.ObjectModel

Public Class FormSet

    Public m_clsInitDataXml As ClsInitDataXml
    Private m_clsItemCollection As Collection(Of ClsInitItem)
    ''' <summary>
    ''' Keeps references rather than copies, so btnOK_Click changes the caller's collection in
    ''' place.
    ''' </summary>
    Public Sub SetData(ByRef clsInitDataXml As ClsInitDataXml)
        m_clsInitDataXml = clsInitDataXml
        m_clsItemCollection = m_clsInitDataXml.m_clsInitData.clsItemCollection

    End Sub
    ''' <summary>
    ''' Records the goods-list state that rbtnGoodsList_Click reads, so each click flips it.
    ''' </summary>
    Private m_GoodsListflg As Boolean = False

    Private Sub FormSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim recodeData As New ClsRecodeData()
        ' The loop stops at Length - 2, so the last key is never offered; with 5 keys only indexes
        ' 0 to 3 are listed.
        For index As Integer = 0 To ClsRecodeData.DEF_ITEM_KEY.Length - 2
            ListBoxItem.Items.Add(ClsRecodeData.DEF_ITEM_KEY(index))
        Next
        ListBoxItem.SelectedIndex = 0
        recodeData = Nothing

        For Each initItem As ClsInitItem In m_clsItemCollection
            ListBox.Items.Add(initItem.stName)
        Next

        ' Output mode 1 means the goods list is on; any other value starts with it off.
        If m_clsInitDataXml.m_clsInitData.clsInit.iOutputMode = 1 Then
            m_GoodsListflg = True
            rbtnGoodsList.Checked = True
        Else
            m_GoodsListflg = False
            rbtnGoodsList.Checked = False
        End If
    End Sub

    ' 項目追加
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        Dim iSelect As Integer = ListBoxItem.SelectedIndex
        If iSelect = -1 Then Exit Sub
        Dim stName As String
        stName = ListBoxItem.Items.Item(iSelect)

        ' A name already in the list is selected rather than added again, so this button never
        ' creates duplicates.
        iSelect = ListBox.Items.IndexOf(stName)
        If iSelect = -1 Then
            ListBox.Items.Add(stName)
            ListBox.SelectedIndex = ListBox.Items.Count - 1
        Else
            ListBox.SelectedIndex = iSelect
        End If

    End Sub

    ' 項目削除
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click

        Dim iSelect As Integer = ListBox.SelectedIndex
        If iSelect = -1 Then Exit Sub
        ListBox.Items.RemoveAt(iSelect)

    End Sub

    ' 空白項目を追加
    Private Sub btnAddAir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAir.Click

        ' Blank entries skip the duplicate check, so any number of them can be added.
        ListBox.Items.Add("")
        ListBox.SelectedIndex = ListBox.Items.Count - 1

    End Sub

    Private Sub rbtnGoodsList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnGoodsList.Click
        ' 商品一覧リストを表示するか否か
        Dim stListName As String = "商品一覧"

        ' The flag decides the new state, not the button's current Checked value, and Checked is
        ' then set to match the flag.
        If m_GoodsListflg = False Then
            rbtnGoodsList.Checked = True
            m_GoodsListflg = True
            btnSetGoods.Enabled = True
            ' The entry is added only when absent, and removal drops only its first occurrence.
            Dim iSelect As Integer = ListBox.Items.IndexOf(stListName)
            If iSelect = -1 Then
                ListBox.Items.Add(stListName)
                ListBox.SelectedIndex = ListBox.Items.Count - 1
            End If
        Else
            rbtnGoodsList.Checked = False
            m_GoodsListflg = False
            btnSetGoods.Enabled = False
            Dim iSelect As Integer = ListBox.Items.IndexOf(stListName)
            If iSelect <> -1 Then
                ListBox.Items.RemoveAt(iSelect)
            End If
        End If
    End Sub

    
    Private Sub btnSetGoods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetGoods.Click

        Dim setGoodsForm As New FormSetGoods()
        ' The goods collection is edited by the child dialog, and then the whole data is
        ' serialized whatever the dialog result. Pending ListBox edits are not part of this write,
        ' since they reach the collection only on OK.
        setGoodsForm.SetData(m_clsInitDataXml.m_clsInitData.clsGoodsCollection)

        setGoodsForm.ShowDialog()

        ' ここで商品一覧を書き出し
        m_clsInitDataXml.Serialize()

    End Sub

    ' 上へ移動
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click

        Dim iSelect As Integer = ListBox.SelectedIndex
        If iSelect = -1 Then Exit Sub
        If iSelect = 0 Then Exit Sub

        Dim stName As String
        ' Removing and re-inserting one slot earlier swaps the item with its neighbour; an item at
        ' index 2 moves to 1 and stays selected.
        stName = ListBox.Items(iSelect)
        ListBox.Items.RemoveAt(iSelect)
        ListBox.Items.Insert(iSelect - 1, stName)
        ListBox.SelectedIndex = iSelect - 1

    End Sub

    ' 下へ移動
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click

        Dim iSelect As Integer = ListBox.SelectedIndex
        If iSelect = -1 Then Exit Sub
        ' The last item cannot move down any further.
        If iSelect = ListBox.Items.Count - 1 Then Exit Sub

        Dim stName As String
        stName = ListBox.Items(iSelect)
        ListBox.Items.RemoveAt(iSelect)
        ListBox.Items.Insert(iSelect + 1, stName)
        ListBox.SelectedIndex = iSelect + 1

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim initItem As ClsInitItem

        ' The collection is rebuilt from scratch in ListBox order, and blank entries are stored as
        ' empty names.
        m_clsItemCollection.Clear()

        For index As Integer = 0 To ListBox.Items.Count - 1
            initItem = New ClsInitItem()
            initItem.stName = ListBox.Items(index)
            m_clsItemCollection.Add(initItem)
        Next
        If rbtnGoodsList.Checked = True Then
            m_clsInitDataXml.m_clsInitData.clsInit.iOutputMode = 1
        Else
            m_clsInitDataXml.m_clsInitData.clsInit.iOutputMode = 0
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here leaves the shared collection untouched, because only btnOK_Click writes to
        ' it.
        Me.Close()
    End Sub
End Class
