' Runs each test in a new temporary folder holding "c:", which stands for drive C: there.
Public MustInherit Class InCFolder
    Implements IDisposable

    ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "c:"))
        Environment.CurrentDirectory = folder
    End Sub

    Overridable Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(folder, True)
    End Sub
End Class
