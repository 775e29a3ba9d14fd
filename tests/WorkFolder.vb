' 設定と受注データは作業フォルダに置かれるため、テストごとに一時フォルダへ移り、並列実行はしない
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class WorkFolder
    Implements IDisposable

    ''' <summary>
    ''' This folder is captured before the constructor changes directory, so Dispose can return to
    ''' it.
    ''' </summary>
    Private ReadOnly m_strOldFolder As String = Directory.GetCurrentDirectory()
    Protected ReadOnly m_strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(m_strFolder)
        Directory.SetCurrentDirectory(m_strFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(m_strOldFolder)
        ' The test leaves the folder first, because Windows refuses to delete a directory that is
        ' a process's current directory.
        Directory.Delete(m_strFolder, True)
    End Sub
End Class
