Public Class FormMain

    Public m_clsInitDataXml As ClsInitDataXml
    Public m_clsRecodeDataXml As ClsRecodeDataXml

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' 設定(Setting.xml)と受注データ(Data.xml)を作業フォルダから読み込む
        m_clsInitDataXml = New ClsInitDataXml()
        m_clsInitDataXml.Deserialize()
        m_clsRecodeDataXml = New ClsRecodeDataXml()
        m_clsRecodeDataXml.Deserialize()

        With m_clsInitDataXml.m_clsInitData.clsInit
            txtStartNo.Text = .iStartNo
            txtEndNo.Text = .iEndNo
            txtStartDay.Text = .stStartDay
            txtEndDay.Text = .stEndDay
            txtInputFile.Text = .stInputFile
            txtOutputPath.Text = .stOutputPath
            txtOutputFile.Text = .stOutputFile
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
        m_clsInitDataXml.Serialize()

    End Sub

    ' 設定
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        SetInitData()

        Dim setForm As New FormSet()
        setForm.SetData(m_clsInitDataXml)
        If setForm.ShowDialog() = DialogResult.OK Then
            m_clsInitDataXml.Serialize()
        End If

    End Sub

    ' 取込
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        SetInitData()

    End Sub

    ' 出力
    Private Sub btnOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutput.Click

        SetInitData()

    End Sub
End Class
