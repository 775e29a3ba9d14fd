' Holds one order record as plain strings and lets it round-trip through XmlSerializer, together
' with the goods and list classes declared below. Each text field is reached by its Japanese
' column label: SetData writes a field and GetData reads one through matching Select Case tables.
' The shared DEF_ITEM_KEY array lists those same labels in field order, so the record can be
' walked by index. ClsRecodeDatas gathers many ClsRecodeData records under one serializable root,
' and each record can carry an array of ClsGoods line items. Nothing is parsed or validated, so
' amounts, dates and counts stay as the strings they were given.
Imports System.Collections.ObjectModel
Imports System.Xml.Serialization

''' <summary>データ保持クラス</summary>
Public Class ClsRecodeData

    ''' <summary>
    ''' XmlSerializer writes and reads each public field as an element named by its attribute.
    ''' Renaming an XmlElement name changes the saved format, and files written earlier will then
    ''' leave that field unfilled on load. The field name itself can change without affecting the
    ''' XML.
    ''' </summary>
    <XmlElement("Bango")> Public st_Bango As String
    <XmlElement("KaisyaMei")> Public st_KaisyaMei As String
    <XmlElement("BusyoMei")> Public st_BusyoMei As String
    <XmlElement("Namae")> Public st_Namae As String
    <XmlElement("Kana")> Public st_Kana As String
    <XmlElement("YubinBango")> Public st_YubinBango As String
    <XmlElement("Kenmei")> Public st_Kenmei As String
    <XmlElement("Zyusyo")> Public st_Zyusyo As String
    <XmlElement("DenwaBango")> Public st_DenwaBango As String
    <XmlElement("FaxBango")> Public st_FaxBango As String
    <XmlElement("EMail")> Public st_EMail As String
    <XmlElement("Zyutyubi")> Public st_Zyutyubi As String
    ''' <summary>
    ''' Money, date and quantity fields such as this one are kept as raw text, so any arithmetic on
    ''' them needs parsing first.
    ''' </summary>
    <XmlElement("Syoukei")> Public st_Syoukei As String
    <XmlElement("DaibikiYen")> Public st_DaibikiYen As String
    <XmlElement("SouryoOption1")> Public st_SouryoOption1 As String
    <XmlElement("SouryoOption2")> Public st_SouryoOption2 As String
    <XmlElement("SouryoOption3")> Public st_SouryoOption3 As String
    <XmlElement("Souryo")> Public st_Souryo As String
    <XmlElement("OptionYen")> Public st_OptionYen As String
    <XmlElement("NPSeikyuYen")> Public st_NPSeikyuYen As String
    <XmlElement("Goukei")> Public st_Goukei As String
    <XmlElement("ShiharaiHouhou")> Public st_ShiharaiHouhou As String
    <XmlElement("Okurinushi")> Public st_Okurinushi As String
    <XmlElement("OkuKaisya")> Public st_OkuKaisya As String
    <XmlElement("OkuBusyo")> Public st_OkuBusyo As String
    <XmlElement("OkuNamae")> Public st_OkuNamae As String
    <XmlElement("OkuKana")> Public st_OkuKana As String
    <XmlElement("OkuYubinBango")> Public st_OkuYubinBango As String
    <XmlElement("OkuKenmei")> Public st_OkuKenmei As String
    <XmlElement("OkuZyusyo")> Public st_OkuZyusyo As String
    <XmlElement("OkuDenwa")> Public st_OkuDenwa As String
    <XmlElement("OkuFax")> Public st_OkuFax As String
    <XmlElement("Todokesaki")> Public st_Todokesaki As String
    <XmlElement("TodoKaisya")> Public st_TodoKaisya As String
    <XmlElement("TodoBusyo")> Public st_TodoBusyo As String
    <XmlElement("TodoNamae")> Public st_TodoNamae As String
    <XmlElement("TodoKana")> Public st_TodoKana As String
    <XmlElement("TodoYubin")> Public st_TodoYubin As String
    <XmlElement("TodoKenmei")> Public st_TodoKenmei As String
    <XmlElement("TodoZyusyo")> Public st_TodoZyusyo As String
    <XmlElement("TodoDenwa")> Public st_TodoDenwa As String
    <XmlElement("TodoFax")> Public st_TodoFax As String
    <XmlElement("Youto")> Public st_Youto As String
    <XmlElement("Option")> Public st_Option As String
    <XmlElement("OptionBiko")> Public st_OptionBiko As String
    <XmlElement("Kiboubi")> Public st_Kiboubi As String
    <XmlElement("Kibouzi")> Public st_Kibouzi As String
    <XmlElement("Syohinmei")> Public st_Syohinmei As String
    <XmlElement("Kataban")> Public st_Kataban As String
    <XmlElement("Tanka")> Public st_Tanka As String
    <XmlElement("Suryo")> Public st_Suryo As String
    <XmlElement("Bariesyon")> Public st_Bariesyon As String
    <XmlElement("Biko")> Public st_Biko As String
    <XmlElement("Point")> Public st_Point As String
    <XmlElement("Cansel")> Public st_Cansel As String
    <XmlElement("Hasouhouhou")> Public st_Hasouhouhou As String
    ''' <summary>
    ''' Fixed array of 1001 slots (indices 0 to 1000), all Nothing after construction because no
    ''' ClsGoods objects are created here. Each element must be created before its fields are used.
    ''' Because of XmlElement, each element is written as its own Goods element directly inside the
    ''' record, not under a wrapper.
    ''' </summary>
    <XmlElement("Goods")> Public clsGoods(1000) As ClsGoods

    ''' <summary>
    ''' Shared list of the labels accepted by SetData and GetData, in the same order as the fields.
    ''' It has 57 slots (0 to 56), but the constructor fills only 0 to 55, so slot 56 stays Nothing;
    ''' SetData ignores a Nothing key and GetData returns an empty string for it. Being Shared, it
    ''' is unfilled until the first ClsRecodeData is constructed, and every later construction
    ''' rewrites the same values. XmlSerializer skips shared members, so it is not saved.
    ''' </summary>
    Public Shared DEF_ITEM_KEY(56) As String
    ''' <summary>
    ''' iNoRange and iDateRange are private, so XmlSerializer neither writes nor restores them;
    ''' after a load both hold 0.
    ''' </summary>
    Private iNoRange As Int32
    Private iDateRange As Int32

#Region "NO列表示用関数群"
    ''' <summary>
    ''' Plain accessor for iNoRange. The value is kept exactly as passed, with no range check, and
    ''' it is 0 until SetNoRange is called.
    ''' </summary>
    Public Function GetNoRange() As Int32

        Return iNoRange

    End Function

    Public Sub SetNoRange(ByVal iFlg As Int32)

        iNoRange = iFlg

    End Sub

    Public Function GetDateRange() As Int32

        Return iDateRange

    End Function

    ''' <summary>
    ''' Stores the flag as given. The constructor resets it to 0, so each new or freshly loaded
    ''' record starts at 0.
    ''' </summary>
    Public Sub SetDateRange(ByVal iFlg As Int32)

        iDateRange = iFlg

    End Sub

#End Region

    ''' <summary>
    ''' This constructor is parameterless and public, which XmlSerializer needs in order to create
    ''' records during a load. It runs before saved element values are assigned, so any element
    ''' present in the file overwrites what is set here.
    ''' </summary>
    Sub New()

        ' These labels must match the Case strings in SetData and GetData character for character.
        ' Adding a field means adding its label here, to both Select Case blocks and to the
        ' initialisation below, and growing the array once the single spare slot is used.
        DEF_ITEM_KEY(0) = "受注番号"
        DEF_ITEM_KEY(1) = "会社名"
        DEF_ITEM_KEY(2) = "部署名"
        DEF_ITEM_KEY(3) = "名前(担当者名)"
        DEF_ITEM_KEY(4) = "フリガナ"
        DEF_ITEM_KEY(5) = "郵便番号"
        DEF_ITEM_KEY(6) = "都道府県"
        DEF_ITEM_KEY(7) = "住所"
        DEF_ITEM_KEY(8) = "電話番号"
        DEF_ITEM_KEY(9) = "FAX番号"
        DEF_ITEM_KEY(10) = "E-MAIL"
        DEF_ITEM_KEY(11) = "受注日"
        DEF_ITEM_KEY(12) = "小計"
        DEF_ITEM_KEY(13) = "代金引換手数料"
        DEF_ITEM_KEY(14) = "送料オプション1"
        DEF_ITEM_KEY(15) = "送料オプション2"
        DEF_ITEM_KEY(16) = "送料オプション3"
        DEF_ITEM_KEY(17) = "送料"
        DEF_ITEM_KEY(18) = "オプション代"
        DEF_ITEM_KEY(19) = "NP請求書発行手数料"
        DEF_ITEM_KEY(20) = "合計金額"
        DEF_ITEM_KEY(21) = "支払い方法"
        DEF_ITEM_KEY(22) = "送り主"
        DEF_ITEM_KEY(23) = "送り主会社名"
        DEF_ITEM_KEY(24) = "送り主部署名"
        DEF_ITEM_KEY(25) = "送り主名前(担当者名)"
        DEF_ITEM_KEY(26) = "送り主フリガナ"
        DEF_ITEM_KEY(27) = "送り主郵便番号"
        DEF_ITEM_KEY(28) = "送り主都道府県"
        DEF_ITEM_KEY(29) = "送り主住所"
        DEF_ITEM_KEY(30) = "送り主電話番号"
        DEF_ITEM_KEY(31) = "送り主FAX"
        DEF_ITEM_KEY(32) = "お届け先"
        DEF_ITEM_KEY(33) = "お届け先会社名"
        DEF_ITEM_KEY(34) = "お届け先部署名"
        DEF_ITEM_KEY(35) = "お届け先名前"
        DEF_ITEM_KEY(36) = "お届け先フリガナ"
        DEF_ITEM_KEY(37) = "お届け先郵便番号"
        DEF_ITEM_KEY(38) = "お届け先都道府県"
        DEF_ITEM_KEY(39) = "お届け先住所"
        DEF_ITEM_KEY(40) = "お届け先電話番号"
        DEF_ITEM_KEY(41) = "お届け先FAX"
        DEF_ITEM_KEY(42) = "用途"
        DEF_ITEM_KEY(43) = "オプション"
        DEF_ITEM_KEY(44) = "オプション備考欄"
        DEF_ITEM_KEY(45) = "お届け希望日"
        DEF_ITEM_KEY(46) = "お届け希望時間帯"
        DEF_ITEM_KEY(47) = "商品名"
        DEF_ITEM_KEY(48) = "型番"
        DEF_ITEM_KEY(49) = "単価"
        DEF_ITEM_KEY(50) = "数量"
        DEF_ITEM_KEY(51) = "バリエーション"
        DEF_ITEM_KEY(52) = "備考欄"
        DEF_ITEM_KEY(53) = "ポイント値引き"
        DEF_ITEM_KEY(54) = "キャンセル"
        DEF_ITEM_KEY(55) = "発送方法"

        ' Every field starts as an empty string rather than Nothing. As a result, GetData never
        ' returns Nothing for an unset field, and XmlSerializer writes an empty element instead of
        ' leaving the element out.
        st_Bango = String.Empty
        st_KaisyaMei = String.Empty
        st_BusyoMei = String.Empty
        st_Namae = String.Empty
        st_Kana = String.Empty
        st_YubinBango = String.Empty
        st_Kenmei = String.Empty
        st_Zyusyo = String.Empty
        st_DenwaBango = String.Empty
        st_FaxBango = String.Empty
        st_EMail = String.Empty
        st_Zyutyubi = String.Empty
        st_Syoukei = String.Empty
        st_DaibikiYen = String.Empty
        st_SouryoOption1 = String.Empty
        st_SouryoOption2 = String.Empty
        st_SouryoOption3 = String.Empty
        st_Souryo = String.Empty
        st_OptionYen = String.Empty
        st_NPSeikyuYen = String.Empty
        st_Goukei = String.Empty
        st_ShiharaiHouhou = String.Empty
        st_Okurinushi = String.Empty
        st_OkuKaisya = String.Empty
        st_OkuBusyo = String.Empty
        st_OkuNamae = String.Empty
        st_OkuKana = String.Empty
        st_OkuYubinBango = String.Empty
        st_OkuKenmei = String.Empty
        st_OkuZyusyo = String.Empty
        st_OkuDenwa = String.Empty
        st_OkuFax = String.Empty
        st_Todokesaki = String.Empty
        st_TodoKaisya = String.Empty
        st_TodoBusyo = String.Empty
        st_TodoNamae = String.Empty
        st_TodoKana = String.Empty
        st_TodoYubin = String.Empty
        st_TodoKenmei = String.Empty
        st_TodoZyusyo = String.Empty
        st_TodoDenwa = String.Empty
        st_TodoFax = String.Empty
        st_Youto = String.Empty
        st_Option = String.Empty
        st_OptionBiko = String.Empty
        st_Kiboubi = String.Empty
        st_Kibouzi = String.Empty
        st_Syohinmei = String.Empty
        st_Kataban = String.Empty
        st_Tanka = String.Empty
        st_Suryo = String.Empty
        st_Bariesyon = String.Empty
        st_Biko = String.Empty
        st_Point = String.Empty
        st_Cansel = String.Empty
        st_Hasouhouhou = String.Empty

        ' iNoRange is not set here and relies on the Int32 default of 0.
        iDateRange = 0

    End Sub
    ''' <summary>データセット</summary>
    Public Sub SetData(ByVal strKey As String, ByVal strData As String)
        ' Maps a column label to its field and stores strData there unchanged, including Nothing.
        ' A label that matches no Case, such as a misspelt one or Nothing, falls through, and the
        ' call does nothing and raises no error. Example: SetData("送料", "500") sets st_Souryo to
        ' "500", and GetData("送料") then returns "500".
        Select Case strKey
            Case "受注番号"
                st_Bango = strData
            Case "会社名"
                st_KaisyaMei = strData
            Case "部署名"
                st_BusyoMei = strData
            Case "名前(担当者名)"
                st_Namae = strData
            Case "フリガナ"
                st_Kana = strData
            Case "郵便番号"
                st_YubinBango = strData
            Case "都道府県"
                st_Kenmei = strData
            Case "住所"
                st_Zyusyo = strData
            Case "電話番号"
                st_DenwaBango = strData
            Case "FAX番号"
                st_FaxBango = strData
            Case "E-MAIL"
                st_EMail = strData
            Case "受注日"
                st_Zyutyubi = strData
            Case "小計"
                st_Syoukei = strData
            Case "代金引換手数料"
                st_DaibikiYen = strData
            Case "送料オプション1"
                st_SouryoOption1 = strData
            Case "送料オプション2"
                st_SouryoOption2 = strData
            Case "送料オプション3"
                st_SouryoOption3 = strData
            Case "送料"
                st_Souryo = strData
            Case "オプション代"
                st_OptionYen = strData
            Case "NP請求書発行手数料"
                st_NPSeikyuYen = strData
            Case "合計金額"
                st_Goukei = strData
            Case "支払い方法"
                st_ShiharaiHouhou = strData
            Case "送り主"
                st_Okurinushi = strData
            Case "送り主会社名"
                st_OkuKaisya = strData
            Case "送り主部署名"
                st_OkuBusyo = strData
            Case "送り主名前(担当者名)"
                st_OkuNamae = strData
            Case "送り主フリガナ"
                st_OkuKana = strData
            Case "送り主郵便番号"
                st_OkuYubinBango = strData
            Case "送り主都道府県"
                st_OkuKenmei = strData
            Case "送り主住所"
                st_OkuZyusyo = strData
            Case "送り主電話番号"
                st_OkuDenwa = strData
            Case "送り主FAX"
                st_OkuFax = strData
            Case "お届け先"
                st_Todokesaki = strData
            Case "お届け先会社名"
                st_TodoKaisya = strData
            Case "お届け先部署名"
                st_TodoBusyo = strData
            Case "お届け先名前"
                st_TodoNamae = strData
            Case "お届け先フリガナ"
                st_TodoKana = strData
            Case "お届け先郵便番号"
                st_TodoYubin = strData
            Case "お届け先都道府県"
                st_TodoKenmei = strData
            Case "お届け先住所"
                st_TodoZyusyo = strData
            Case "お届け先電話番号"
                st_TodoDenwa = strData
            Case "お届け先FAX"
                st_TodoFax = strData
            Case "用途"
                st_Youto = strData
            Case "オプション"
                st_Option = strData
            Case "オプション備考欄"
                st_OptionBiko = strData
            Case "お届け希望日"
                st_Kiboubi = strData
            Case "お届け希望時間帯"
                st_Kibouzi = strData
            Case "商品名"
                st_Syohinmei = strData
            Case "型番"
                st_Kataban = strData
            Case "単価"
                st_Tanka = strData
            Case "数量"
                st_Suryo = strData
            Case "バリエーション"
                st_Bariesyon = strData
            Case "備考欄"
                st_Biko = strData
            Case "ポイント値引き"
                st_Point = strData
            Case "キャンセル"
                st_Cansel = strData
            Case "発送方法"
                st_Hasouhouhou = strData
        End Select
    End Sub
    ''' <summary>データ取得</summary>
    Public Function GetData(ByVal strKey As String) As String
        ' Uses the same label-to-field table as SetData, but reads instead of writing. Keep the
        ' two in step: a label present in only one of them can be set but not read back, or read
        ' but never set.
        Select Case strKey
            Case "受注番号"
                Return st_Bango
            Case "会社名"
                Return st_KaisyaMei
            Case "部署名"
                Return st_BusyoMei
            Case "名前(担当者名)"
                Return st_Namae
            Case "フリガナ"
                Return st_Kana
            Case "郵便番号"
                Return st_YubinBango
            Case "都道府県"
                Return st_Kenmei
            Case "住所"
                Return st_Zyusyo
            Case "電話番号"
                Return st_DenwaBango
            Case "FAX番号"
                Return st_FaxBango
            Case "E-MAIL"
                Return st_EMail
            Case "受注日"
                Return st_Zyutyubi
            Case "小計"
                Return st_Syoukei
            Case "代金引換手数料"
                Return st_DaibikiYen
            Case "送料オプション1"
                Return st_SouryoOption1
            Case "送料オプション2"
                Return st_SouryoOption2
            Case "送料オプション3"
                Return st_SouryoOption3
            Case "送料"
                Return st_Souryo
            Case "オプション代"
                Return st_OptionYen
            Case "NP請求書発行手数料"
                Return st_NPSeikyuYen
            Case "合計金額"
                Return st_Goukei
            Case "支払い方法"
                Return st_ShiharaiHouhou
            Case "送り主"
                Return st_Okurinushi
            Case "送り主会社名"
                Return st_OkuKaisya
            Case "送り主部署名"
                Return st_OkuBusyo
            Case "送り主名前(担当者名)"
                Return st_OkuNamae
            Case "送り主フリガナ"
                Return st_OkuKana
            Case "送り主郵便番号"
                Return st_OkuYubinBango
            Case "送り主都道府県"
                Return st_OkuKenmei
            Case "送り主住所"
                Return st_OkuZyusyo
            Case "送り主電話番号"
                Return st_OkuDenwa
            Case "送り主FAX"
                Return st_OkuFax
            Case "お届け先"
                Return st_Todokesaki
            Case "お届け先会社名"
                Return st_TodoKaisya
            Case "お届け先部署名"
                Return st_TodoBusyo
            Case "お届け先名前"
                Return st_TodoNamae
            Case "お届け先フリガナ"
                Return st_TodoKana
            Case "お届け先郵便番号"
                Return st_TodoYubin
            Case "お届け先都道府県"
                Return st_TodoKenmei
            Case "お届け先住所"
                Return st_TodoZyusyo
            Case "お届け先電話番号"
                Return st_TodoDenwa
            Case "お届け先FAX"
                Return st_TodoFax
            Case "用途"
                Return st_Youto
            Case "オプション"
                Return st_Option
            Case "オプション備考欄"
                Return st_OptionBiko
            Case "お届け希望日"
                Return st_Kiboubi
            Case "お届け希望時間帯"
                Return st_Kibouzi
            Case "商品名"
                Return st_Syohinmei
            Case "型番"
                Return st_Kataban
            Case "単価"
                Return st_Tanka
            Case "数量"
                Return st_Suryo
            Case "バリエーション"
                Return st_Bariesyon
            Case "備考欄"
                Return st_Biko
            Case "ポイント値引き"
                Return st_Point
            Case "キャンセル"
                Return st_Cansel
            Case "発送方法"
                Return st_Hasouhouhou
        End Select

        ' Reached only when no Case matched, so an unknown label yields an empty string. A caller
        ' cannot tell this apart from a known field that is still empty.
        Return ""

    End Function

End Class


#Region "Xml保存用クラス群"


''' <summary>
''' <para>データ保持クラス</para>
''' <para>商品データ格納用</para>
''' </summary>
Public Class ClsGoods
    ''' <summary>
    ''' One goods line holding name, number, unit price and quantity, all as text with no parsing.
    ''' </summary>
    <XmlElement("GoodsName")> Public strGoodsName As String
    <XmlElement("GoodsNo")> Public strGoodsNo As String
    <XmlElement("Tanka")> Public strTanka As String
    <XmlElement("Suryo")> Public strSuryo As String

    ''' <summary>
    ''' Empty strings make a new item serialize all four elements rather than omitting any.
    ''' </summary>
    Sub New()
        strGoodsName = ""
        strGoodsNo = ""
        strTanka = ""
        strSuryo = ""
    End Sub

End Class

''' <summary>
''' データ保持クラス
''' データ出力用
''' </summary>
Public Class ClsRecodeDatas

    ''' <summary>
    ''' With XmlElement on the collection, each record is written as a repeated RecodeData element
    ''' directly under the root, with no wrapping list element. Each RecodeData element in a loaded
    ''' file becomes one ClsRecodeData here.
    ''' </summary>
    <XmlElement("RecodeData")> Public clsRecodeDataCollection As Collection(Of ClsRecodeData)

    Sub New()

        ' The collection is created here so records can be added straight away. An empty
        ' collection serializes to a root element with no RecodeData children.
        Me.clsRecodeDataCollection = New Collection(Of ClsRecodeData)

    End Sub

End Class


#End Region
