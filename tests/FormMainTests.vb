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
End Class
