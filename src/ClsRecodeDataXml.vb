' Keeps one ClsRecodeDatas collection in m_RecodeData and saves or loads it as Data.xml in the
' current directory with XmlSerializer. Construction only makes sure the file exists and starts
' with an empty collection, so callers must call Deserialize to load saved records.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Holds records in memory and saves or loads them as Data.xml; failures are traced, not rethrown, and a failed save is shown.
''' </summary>
Public Class ClsRecodeDataXml
    ' 保存先ファイル
    Private m_strFileName As String

    Public m_RecodeData As ClsRecodeDatas

    Public Sub New()
        m_strFileName = Directory.GetCurrentDirectory() + "\\Data.xml"

        ' ファイルのパスが存在しない場合は作成
        If False = File.Exists(m_strFileName) Then
            m_RecodeData = New ClsRecodeDatas()
            ' On first run this writes the empty collection, so a later Deserialize finds a file
            ' to open.
            Me.Serialize()
        End If

        ' This runs on every construction, so in-memory data starts empty even when Data.xml
        ' already holds records.
        m_RecodeData = New ClsRecodeDatas()
    End Sub

    Public Sub Serialize()
        Try
            Dim serializer As New XmlSerializer(GetType(ClsRecodeDatas))

            ' FileMode.Create truncates an existing file, so each save replaces the whole file
            ' with the current collection.
            Using fs As New FileStream(m_strFileName, FileMode.Create)
                serializer.Serialize(fs, m_RecodeData)
            End Using
        Catch ex As Exception
            MessageBox.Show("受注データを保存できませんでした。" & vbCrLf & ex.Message)
            Trace.WriteLine("---------------------------------")
            Trace.WriteLine("例外がスローされました。詳細は次の通り。")
            Dim sEx As String = ""
            sEx = String.Format("例外のメッセージ {0:s}", ex.Message)
            Trace.WriteLine(sEx)
            sEx = String.Format("スタックトレース {0:s}", ex.StackTrace)
            Trace.WriteLine(sEx)
            Trace.WriteLine("---------------------------------")

        End Try
    End Sub

    Public Sub Deserialize()
        Try
            Dim serializer As New XmlSerializer(GetType(ClsRecodeDatas))

            Using fs As New FileStream(m_strFileName, FileMode.Open, FileAccess.Read)
                ' If opening or parsing throws, this assignment is skipped and m_RecodeData keeps
                ' its prior contents, with no message shown.
                m_RecodeData = DirectCast(serializer.Deserialize(fs), ClsRecodeDatas)
            End Using
        Catch ex As Exception
            Trace.WriteLine("---------------------------------")
            Trace.WriteLine("例外がスローされました。詳細は次の通り。")
            Dim sEx As String = ""
            sEx = String.Format("例外のメッセージ {0:s}", ex.Message)
            Trace.WriteLine(sEx)
            sEx = String.Format("スタックトレース {0:s}", ex.StackTrace)
            Trace.WriteLine(sEx)
            Trace.WriteLine("---------------------------------")

        End Try
    End Sub
End Class
