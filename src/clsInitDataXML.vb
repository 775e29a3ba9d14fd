' Holds the application settings as an object tree that XmlSerializer writes to, and reads from,
' Setting.xml in the current working directory. ClsInitData is the serialized root: a ClsInit with
' number and date ranges, file locations and filter modes, plus lists of goods names and item
' names that ClsExcelOut uses to lay out Sheet2. ClsInitDataXml owns the file path and the live
' ClsInitData. Its constructor creates the file with defaults when it is missing but loads
' nothing, so Deserialize must be called before saved values take effect.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

''' ClsInitDataクラス
Public Class ClsInitData

  ''' <summary>
  ''' Only this member has an explicit element name; the two collections serialize under their field
  ''' names, with one child element per entry.
  ''' </summary>
  <XmlElement("Init")> _
  Public clsInit As Dorrira.ClsInit

  Public clsGoodsCollection As Collection(Of Dorrira.ClsInitGoods)

  Public clsItemCollection As Collection(Of Dorrira.ClsInitItem)

  ''' コンストラクタ
  Public Sub New()
    ' Every member gets a non-null default here, and these defaults are what gets written when
    ' Setting.xml is first created.
    clsInit = New Dorrira.ClsInit()
    clsGoodsCollection = New Collection(Of Dorrira.ClsInitGoods)()
    clsItemCollection = New Collection(Of Dorrira.ClsInitItem)()
  End Sub

End Class

''' ClsInitクラス
Public Class ClsInit

  <XmlElement("StartNo")> _
  Public iStartNo As Integer                '開始伝票連番
  <XmlElement("EndNo")> _
  Public iEndNo As Integer                  '終了伝票連番
  <XmlElement("StartDay")> _
  Public stStartDay As String               '開始日付
  <XmlElement("EndDay")> _
  Public stEndDay As String                 '終了日付
  <XmlElement("InputFile")> _
  Public stInputFile As String              '入力元ファイル
  <XmlElement("OutputPath")> _
  Public stOutputPath As String             '出力フォルダ
  <XmlElement("OutputFile")> _
  Public stOutputFile As String             '出力先ファイル
  ''' <summary>
  ''' The tag is spelled UutputMode, so an edited Setting.xml must use that spelling or the value
  ''' stays at its constructor default of 0.
  ''' </summary>
  <XmlElement("UutputMode")> _
  Public iOutputMode As Integer             ' 出力対象抽出(0:すべて出力,1:削除以外のみ出力)
  <XmlElement("RangeMode")> _
  Public iRangeMode As Integer              ' 集計対象抽出(0:すべて出力,1:集計対象のみ出力)

  ''' コンストラクタ
  Public Sub New()
    iStartNo = 1
    iEndNo = 1
    ' The start and end dates both default to today's date.
    stStartDay = Format(Now, "yyyy/MM/dd")
    stEndDay = Format(Date.Now, "yyyy/MM/dd")
    stInputFile = "C:\Sales.csv"
    stOutputPath = "C:\"
    stOutputFile = "受注データ"
    iOutputMode = 0
    iRangeMode = 0
  End Sub

End Class
''' ClsInitGoodsクラス
Public Class ClsInitGoods

  <XmlElement("GoodsName")> _
  Public stName As String                   ' 商品名

  ''' コンストラクタ
  Public Sub New()
    stName = ""
  End Sub

End Class

''' ClsInitItemクラス
Public Class ClsInitItem

  <XmlElement("ItemName")> _
  Public stName As String                   ' 項目名

  ''' コンストラクタ
  Public Sub New()
    stName = ""
  End Sub

End Class
''' ClsInitDataXmlクラス
Public Class ClsInitDataXml

  ''' Xmlファイル保存フォルダとファイル
  Private m_strFileName As String

  Public m_clsInitData As ClsInitData

  Public Sub New()
    Dim strStartupPath As String = System.IO.Directory.GetCurrentDirectory()
    ' VB string literals have no escape sequences, so this inserts two backslash characters. The
    ' base is the process's current directory, which need not be the executable's folder.
    m_strFileName = strStartupPath & "\\Setting.xml"
    If Not File.Exists(m_strFileName) Then
      m_clsInitData = New ClsInitData()
      Serialize()
    End If
    ' This replaces the object that was just saved with fresh defaults and never reads the file;
    ' saved settings are only loaded by a later Deserialize call.
    m_clsInitData = New ClsInitData()
  End Sub
  ''' Xmlファイル保存処理
  Public Sub Serialize()
    ' Failures are reported and traced but not rethrown, so callers cannot tell that a save
    ' failed.
    Try
      ' ファイルストリームの生成
      Dim serializer As New XmlSerializer(GetType(ClsInitData))

      ' FileMode.Create truncates an existing file, so each save rewrites the whole file from
      ' m_clsInitData.
      Using fs As New System.IO.FileStream(m_strFileName, FileMode.Create)
        ' シリアライズ実行
        serializer.Serialize(fs, m_clsInitData)
      End Using
    Catch ex As Exception
      ' 保存できなかったことを利用者に知らせる
      MessageBox.Show("設定を保存できませんでした。" & vbCrLf & ex.Message)
      System.Diagnostics.Trace.WriteLine("---------------------------------")
      System.Diagnostics.Trace.WriteLine("例外がスローされました。詳細は次の通り。")

      Dim message As String = ""
      ' The s specifier has no effect on a string argument, so the message is written unchanged.
      message = String.Format("例外のメッセージ {0:s}", ex.Message)
      System.Diagnostics.Trace.WriteLine(message)
      message = String.Format("スタックトレース {0:s}", ex.StackTrace)
      System.Diagnostics.Trace.WriteLine(message)
      System.Diagnostics.Trace.WriteLine("---------------------------------")
    End Try

  End Sub

  ''' Xmlファイル読み込み処理
  Public Sub Deserialize()
    Try
      ' ファイルストリームの生成
      Dim serializer As New XmlSerializer(GetType(ClsInitData))

      Using fs As New System.IO.FileStream(m_strFileName, FileMode.Open, FileAccess.Read)
        ' シリアライズ実行
        m_clsInitData = DirectCast(serializer.Deserialize(fs), ClsInitData)
      End Using
    Catch ex As Exception
      ' A read failure, such as a missing or malformed file, is only traced. m_clsInitData keeps
      ' its previous contents and the user sees no message.
      System.Diagnostics.Trace.WriteLine("---------------------------------")
      System.Diagnostics.Trace.WriteLine("例外がスローされました。詳細は次の通り。")

      Dim message As String = ""
      message = String.Format("例外のメッセージ {0:s}", ex.Message)
      System.Diagnostics.Trace.WriteLine(message)
      message = String.Format("スタックトレース {0:s}", ex.StackTrace)
      System.Diagnostics.Trace.WriteLine(message)
      System.Diagnostics.Trace.WriteLine("---------------------------------")
    End Try

  End Sub

End Class
