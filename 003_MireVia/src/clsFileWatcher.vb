''' <summary>
''' Wraps a FileSystemWatcher and re-raises its Changed and Created notifications as OnFileChange
''' and OnNewFile, passing only the full path. Watch watches a directory with the given filter, or
''' every file when none is given. Each call disposes the previous watcher, and assigning the
''' WithEvents field moves the Handles bindings to the new one, so only the latest directory is
''' reported. Events arrive on the watcher's thread-pool threads, not the UI thread.
''' </summary>
Public Class clsFileWatcher
    Private WithEvents m_Watcher As IO.FileSystemWatcher

    Public Delegate Sub OnFileChangeEventHandler(ByVal fullFileName As String)
    Public Event OnFileChange As OnFileChangeEventHandler

    Public Delegate Sub OnNewFileEventHandler(ByVal fullFileName As String)
    Public Event OnNewFile As OnNewFileEventHandler

    Public Sub Watch(ByVal dirName As String, Optional ByVal filter As String = Nothing)
        If filter Is Nothing Then filter = "*.*"
        Dim newWatcher As New IO.FileSystemWatcher(dirName, filter)
        If m_Watcher IsNot Nothing Then m_Watcher.Dispose()
        m_Watcher = newWatcher
        m_Watcher.EnableRaisingEvents = True
    End Sub

    Private Sub m_Watcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles m_Watcher.Changed
        RaiseEvent OnFileChange(e.FullPath)
    End Sub

    Private Sub m_Watcher_Created(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles m_Watcher.Created
        RaiseEvent OnNewFile(e.FullPath)
    End Sub

End Class
