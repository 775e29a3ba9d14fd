Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text

Public Class FormMain

    ''' <summary>
    ''' Settings object loaded at startup. FormSet edits this same instance through SetData, and
    ''' every button handler writes the window values back into it before acting.
    ''' </summary>
    Public m_clsInitDataXml As ClsInitDataXml
    Public m_clsRecodeDataXml As ClsRecodeDataXml

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 設定(Setting.xml)と受注データ(Data.xml)を作業フォルダから読み込む
        m_clsInitDataXml = New ClsInitDataXml()
        m_clsInitDataXml.Deserialize()
        m_clsRecodeDataXml = New ClsRecodeDataXml()
        m_clsRecodeDataXml.Deserialize()

        With m_clsInitDataXml.m_clsInitData.clsInit
            ' The numeric settings are assigned to Text through VB's implicit conversion to
            ' string.
            txtStartNo.Text = .iStartNo
            txtEndNo.Text = .iEndNo
            txtStartDay.Text = .stStartDay
            txtEndDay.Text = .stEndDay
            txtInputFile.Text = .stInputFile
            txtOutputPath.Text = .stOutputPath
            txtOutputFile.Text = .stOutputFile
            ' Only iRangeMode 1 selects the date range. Any other stored value falls back to the
            ' number range.
            If .iRangeMode = 1 Then
                rbtnDay.Checked = True
            Else
                rbtnNo.Checked = True
            End If
        End With

    End Sub

    ' 画面の値を設定に書き戻して保存
    Private Sub SetInitData()

        With m_clsInitDataXml.m_clsInitData.clsInit
            ' Val reads the leading number and gives 0 for text that does not start with one. For
            ' example, "5a" becomes 5 and an empty box becomes 0.
            .iStartNo = Val(txtStartNo.Text)
            .iEndNo = Val(txtEndNo.Text)
            .stStartDay = txtStartDay.Text
            .stEndDay = txtEndDay.Text
            .stInputFile = txtInputFile.Text
            .stOutputPath = txtOutputPath.Text
            .stOutputFile = txtOutputFile.Text
            If rbtnDay.Checked = True Then
                .iRangeMode = 1
            Else
                .iRangeMode = 0
            End If
        End With
        ' Each button handler calls this first, so the window values are saved even if the action
        ' that follows stops early.
        m_clsInitDataXml.Serialize()

    End Sub

    ' 設定
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        SetInitData()

        Dim setForm As New FormSet()
        setForm.SetData(m_clsInitDataXml)
        ' The settings are saved again only on OK, so the changes made in FormSet are written to
        ' disk. On any other result nothing is written here.
        If setForm.ShowDialog() = DialogResult.OK Then
            m_clsInitDataXml.Serialize()
        End If

    End Sub

    ' 取込
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        SetInitData()

        Dim stInputFile As String = m_clsInitDataXml.m_clsInitData.clsInit.stInputFile
        ' When the file is missing, the previously imported orders stay untouched in both memory
        ' and Data.xml.
        If Not File.Exists(stInputFile) Then
            lblMessage.Text = "入力元ファイルがありません: " & stInputFile
            Exit Sub
        End If

        Dim recodeDatas As New ClsRecodeDatas()
        Dim recodeData As ClsRecodeData = Nothing
        Using parser As New FileIO.TextFieldParser(stInputFile, Encoding.GetEncoding("Shift_JIS"))
            parser.SetDelimiters(",")
            ' 1行目は項目名
            Dim stKeys As String() = parser.ReadFields()
            Do While Not parser.EndOfData
                Dim stFields As String() = parser.ReadFields()
                Dim lineData As New ClsRecodeData()
                For index As Integer = 0 To stKeys.Length - 1
                    lineData.SetData(stKeys(index), stFields(index))
                Next
                ' 受注番号が前の行と同じ場合は、同じ受注の商品が続く
                If recodeData Is Nothing OrElse recodeData.st_Bango <> lineData.st_Bango Then
                    ' The first row of an order supplies its other fields. Later rows of the same
                    ' order contribute only their goods.
                    recodeData = lineData
                    recodeDatas.clsRecodeDataCollection.Add(recodeData)
                End If
                Dim goods As New ClsGoods()
                goods.strGoodsName = lineData.st_Syohinmei
                goods.strGoodsNo = lineData.st_Kataban
                goods.strTanka = lineData.st_Tanka
                goods.strSuryo = lineData.st_Suryo
                ' Each goods entry fills the first Nothing slot of the fixed-size clsGoods array.
                ' When no slot is free, IndexOf gives -1 and the assignment throws before anything
                ' is saved.
                recodeData.clsGoods(Array.IndexOf(recodeData.clsGoods, Nothing)) = goods
            Loop
        End Using

        ' The import replaces all stored orders; it does not merge with them.
        m_clsRecodeDataXml.m_RecodeData = recodeDatas
        m_clsRecodeDataXml.Serialize()
        lblMessage.Text = recodeDatas.clsRecodeDataCollection.Count & "件の受注を取り込みました。"

    End Sub

    ' 出力
    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click

        SetInitData()

        Dim clsInit As ClsInit = m_clsInitDataXml.m_clsInitData.clsInit
        Dim orders As Collection(Of ClsRecodeData) = m_clsRecodeDataXml.m_RecodeData.clsRecodeDataCollection

        ' 集計対象の範囲(0:範囲内,1:範囲外)。Data.xmlには保存されないので出力のたびに設定する
        For Each recodeData As ClsRecodeData In orders
            ' Val compares numerically. With start 102 and end 102, order "102" gets 0 and "101"
            ' gets 1.
            If Val(recodeData.st_Bango) >= clsInit.iStartNo AndAlso Val(recodeData.st_Bango) <= clsInit.iEndNo Then
                recodeData.SetNoRange(0)
            Else
                recodeData.SetNoRange(1)
            End If
            ' An order date that is not a date counts as out of range. AndAlso keeps CDate from
            ' being applied to it.
            If IsDate(recodeData.st_Zyutyubi) AndAlso CDate(recodeData.st_Zyutyubi).Date >= CDate(clsInit.stStartDay) _
                AndAlso CDate(recodeData.st_Zyutyubi).Date <= CDate(clsInit.stEndDay) Then
                recodeData.SetDateRange(0)
            Else
                recodeData.SetDateRange(1)
            End If
        Next

        ' Excel is created by ProgId and used through late binding, so every member call below is
        ' resolved at run time.
        Dim xlApp As Object = CreateObject("Excel.Application")
        Dim xlBook As Object = xlApp.Workbooks.Add()
        ' Sheet1 receives the full list and Sheet2 receives the selection, which is the order the
        ' tests read them back in.
        ClsExcelOut.ExcelOutBefore(xlBook)
        ClsExcelOut.ExcelOutDataList(xlBook, orders)
        ClsExcelOut.ExcelOutDataSelect(xlBook, orders, m_clsInitDataXml)

        ' ".xls" is always appended. For example, path C:\out with file 集計 gives C:\out\集計.xls.
        Dim stOutputFile As String = Path.Combine(clsInit.stOutputPath, clsInit.stOutputFile & ".xls")
        xlBook.SaveAs(stOutputFile)
        xlBook.Close()
        xlApp.Quit()
        lblMessage.Text = stOutputFile & " に出力しました。"

    End Sub
End Class
