Imports System.Collections.ObjectModel

Public Class FormSetGoods

    ''' <summary>
    ''' This is the caller's own collection, not a copy, so OK edits it in place. A list reference
    ''' is shared even without ByRef.
    ''' </summary>
    Private m_clsGoodsCollection As Collection(Of ClsInitGoods)
    ''' <summary>
    ''' 表示前に呼び出すこと。設定の商品一覧そのものを保持し、設定ボタンで書き換える。
    ''' </summary>
    Public Sub SetData(ByRef clsGoodsCollection As Collection(Of ClsInitGoods))
        m_clsGoodsCollection = clsGoodsCollection
    End Sub

    Private Sub FormSetGoods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' SetData must run before the form is shown. Otherwise the collection is Nothing here.
        For Each initGoods As ClsInitGoods In m_clsGoodsCollection
            ListBox.Items.Add(initGoods.stName)
        Next

    End Sub

    ' 商品追加
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' There is no check for empty or repeated names, so an empty text box adds an empty entry.
        ListBox.Items.Add(txtGoodsName.Text)
        ListBox.SelectedIndex = ListBox.Items.Count - 1

    End Sub

    ' 商品削除
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click

        Dim iSelect As Integer = ListBox.SelectedIndex
        If iSelect = -1 Then Exit Sub
        ListBox.Items.RemoveAt(iSelect)

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim initGoods As ClsInitGoods

        ' リストの順に商品一覧を作り直す
        m_clsGoodsCollection.Clear()

        For index As Integer = 0 To ListBox.Items.Count - 1
            initGoods = New ClsInitGoods()
            ' Items are Objects, and each one becomes stName through implicit conversion to
            ' String.
            initGoods.stName = ListBox.Items(index)
            m_clsGoodsCollection.Add(initGoods)
        Next

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
