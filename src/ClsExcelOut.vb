' Writes ClsRecodeData records into an Excel workbook through late-bound COM objects, so every
' sheet, range and cell call is resolved at run time. ExcelOutBefore puts the DEF_ITEM_KEY names
' into row 1 of Sheet1 from column B, and ExcelOutDataList then fills one row per record from row
' 2 in that same column order. ExcelOutDataSelect writes to Sheet2 instead, skipping records by
' the settings in ClsInitDataXml and laying out columns from the configured item and goods lists.
' DEF_ITEM_KEY must already be filled, because its length sets the column span in all three
' methods.
Imports System.Collections.ObjectModel

Public Class ClsExcelOut
  '---------------------------------
  ' エクセル出力準備
  '---------------------------------
  Public Shared Sub ExcelOutBefore(ByRef xlBook As Object)
    ' DEF_ITEM_KEYはClsRecodeDataの生成で設定される
    Dim recodeData As New ClsRecodeData()
    Dim iItemMax As Integer = ClsRecodeData.DEF_ITEM_KEY.Length
    Dim xlSheet As Object = xlBook.Worksheets("Sheet1")
    Dim xlRange As Object

    ' 1行目に項目名(ExcelOutDataListが2行目から設定する列)
    xlRange = xlSheet.Range(xlSheet.Cells(1, 2), xlSheet.Cells(1, iItemMax + 1))
    ' Assigning the one-dimensional key array to a one-row range puts element k into column k+2,
    ' so the header order is exactly the DEF_ITEM_KEY order.
    xlRange.Value = ClsRecodeData.DEF_ITEM_KEY

    xlSheet = Nothing

  End Sub
  '---------------------------------
  ' エクセルデータ出力
  '---------------------------------
  Public Shared Overloads Sub ExcelOutDataList(ByRef xlBook As Object, ByVal clsRecodeDataCollection As Collection(Of ClsRecodeData))
    Dim ix As Integer = 0
    Dim iy As Integer = 0
    Dim iItemMax As Integer = ClsRecodeData.DEF_ITEM_KEY.Length
    ' A VB array bound is the upper index, so this holds iItemMax+3 entries; only the first
    ' iItemMax are filled, and the rest stay Nothing and are written as blank cells.
    Dim vData(iItemMax + 2) As String
    Dim xlSheet As Object = Nothing
    Dim xlWorkSheet As Object
    Dim xlRange As Object

    ix = 0
    iy = 0

    xlSheet = xlBook.Worksheets("Sheet1")
    xlSheet.Activate()

    xlWorkSheet = xlSheet

    iy = 2

    ' 初期化
    For Each recodeData As ClsRecodeData In clsRecodeDataCollection

      ' clears from index 0 to vData.Length
      Array.Clear(vData, 0, vData.Length)

      ' No.+商品名一覧
      For ix = 0 To iItemMax - 1
        vData(ix) = recodeData.GetData(ClsRecodeData.DEF_ITEM_KEY(ix))
      Next


      ' vDataに設定された値をシートに設定
      xlRange = xlWorkSheet.Range(xlWorkSheet.Cells(iy, 2), xlWorkSheet.Cells(iy, iItemMax + 1 + 2)) 'データ設定位置
      ' The target spans columns 2 to iItemMax+3; with 10 keys that is B..M, where vData(0..9)
      ' fill B..K and the empty vData(10) and vData(11) blank L and M.
      xlRange.Value = vData 'データ設定

      iy = iy + 1
    Next

    ' iy ends at 2 plus the number of records written, so borders appear only for five or more
    ' records; five records leave iy at 7 and frame rows 2..6.
    If iy > 6 Then
      ' The framed block ends at column iItemMax+2.
      xlRange = xlWorkSheet.Range(xlWorkSheet.Cells(2, 2), xlWorkSheet.Cells(iy - 1, iItemMax - 1 + 1 + 2))
      xlRange.Borders.LineStyle = 1

    End If
    xlSheet.Range("A1").Activate()

    xlSheet = Nothing

  End Sub
  '---------------------------------
  ' エクセルデータ出力(選別)
  '---------------------------------
  Public Shared Overloads Sub ExcelOutDataSelect(ByRef xlBook As Object, ByVal clsRecodeDataCollection As Collection(Of ClsRecodeData), ByVal clsInitDataXml As ClsInitDataXml)
    Dim clsGoodsCollection As Collection(Of ClsInitGoods) = clsInitDataXml.m_clsInitData.clsGoodsCollection
    Dim clsItemCollection As Collection(Of ClsInitItem) = clsInitDataXml.m_clsInitData.clsItemCollection
    Dim ix As Integer = 0
    Dim iy As Integer = 0
    Dim iItemMax As Integer = ClsRecodeData.DEF_ITEM_KEY.Length
    Dim iOutCnt As Integer = 0
    Dim im As Integer = 0
    Dim in1 As Integer = 0
    Dim xlSheet As Object = Nothing
    Dim xlWorkSheet As Object
    Dim xlRange As Object

    ix = 0
    iy = 0

    xlSheet = xlBook.Worksheets("Sheet2")
    xlSheet.Activate()

    xlWorkSheet = xlSheet

    iy = 2

    ' 初期化
    For Each recodeData As ClsRecodeData In clsRecodeDataCollection

      ' im counts the goods columns already used in this record and must restart at zero so that
      ' every row places its columns the same way.
      im = 0


      ' 「削除」の場合出力しない
      If clsInitDataXml.m_clsInitData.clsInit.iOutputMode = 1 Then
        ' In output mode 1, an empty st_Namae marks the record as excluded; skipped records do not
        ' advance iy, so the written rows stay contiguous.
        If recodeData.st_Namae = "" Then
          Continue For
        End If
      End If

      ' A range check always applies; iRangeMode only picks whether GetDateRange or GetNoRange
      ' decides. Skipped records take no row.
      If clsInitDataXml.m_clsInitData.clsInit.iRangeMode = 1 Then
        If recodeData.GetDateRange = 1 Then
          Continue For
        End If
      Else
        If recodeData.GetNoRange = 1 Then
          Continue For
        End If
      End If
      ' No.+商品名一覧
      in1 = 0
      ' Each value goes to column in1+im+2, where in1 is the item's position in clsItemCollection
      ' and im is the number of goods columns so far. With items No, 商品一覧, 金額 and two goods, No
      ' lands in column 2, the goods in 3 and 4, and 金額 in 6.
      For Each initItem As ClsInitItem In clsItemCollection
        ' 商品ではない場合の処理
        If initItem.stName <> "商品一覧" Then
          Dim in2 As Integer
          For in2 = 0 To ClsRecodeData.DEF_ITEM_KEY.Length - 1
            If ClsRecodeData.DEF_ITEM_KEY(in2) = initItem.stName Then
              xlRange = xlWorkSheet.Cells(iy, in1 + im + 2)
              xlRange.Value = recodeData.GetData(ClsRecodeData.DEF_ITEM_KEY(in2))
              ' Setting in2 to the array length ends the search at the first matching key. An item
              ' name with no matching key writes nothing but still advances in1.
              in2 = ClsRecodeData.DEF_ITEM_KEY.Length()
            End If
          Next
        Else
          ' 商品一覧の処理
          For Each initGoods As ClsInitGoods In clsGoodsCollection
            For in2 As Integer = 0 To recodeData.clsGoods.Length - 1
              ' タイトル出力
              If iy = 2 Then
                xlRange = xlWorkSheet.Cells(1, in1 + im + 2)
                xlRange.Value = initGoods.stName
              End If
              Dim goods As ClsGoods = recodeData.clsGoods(in2)
              If goods Is Nothing Then
                ' A Nothing entry ends the scan of this record's goods slots.
                in2 = recodeData.clsGoods.Length
              Else
                ' An empty configured name is skipped because the pattern would become "**" and
                ' match every goods name.
                If initGoods.stName <> "" Then
                  ' Like treats *, ?, # and [ inside the configured name as pattern characters.
                  ' When several goods match, the last one scanned sets the cell.
                  If goods.strGoodsName Like "*" & initGoods.stName & "*" Then
                    xlRange = xlWorkSheet.Cells(iy, in1 + im + 2)
                    xlRange.Value = goods.strSuryo
                  End If
                End If
              End If
            Next
            im = im + 1
          Next
        End If
        in1 = in1 + 1
      Next

      iy = iy + 1
    Next

    ' The frame width comes from DEF_ITEM_KEY and not from the number of item and goods columns
    ' actually written.
    If iy > 6 Then
      xlRange = xlWorkSheet.Range(xlWorkSheet.Cells(2, 2), xlWorkSheet.Cells(iy - 1, iItemMax - 1 + 1 + 2))
      xlRange.Borders.LineStyle = 1
    End If

    xlSheet.Range("A1").Activate()

    xlSheet = Nothing

  End Sub
End Class
