' Runs the built DaltaNia.exe under Mono as a user does, in a fresh working folder that holds
' the panel file, and reads the file afterwards.
Public Class PanelFileTests
    Implements IDisposable

    Private Const PanelFile As String = "C:\DalvifenTotem\xml\panel1.xml"
    Private Shared ReadOnly Exe As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "bin", "Debug", "net48", "DaltaNia.exe"))
    Private ReadOnly folder As String = Directory.CreateTempSubdirectory("daltania").FullName
    Private ReadOnly target As String = Path.Combine(folder, PanelFile)

    ' Starts DaltaNia and tells whether it exited by itself within the time; one still running is then ended.
    Private Function ExitsWithin(milliseconds As Integer, ParamArray args() As String) As Boolean
        Using p = Process.Start(New ProcessStartInfo("xvfb-run", {"-a", "mono", Exe}.Concat(args)) With {.WorkingDirectory = folder})
            Try
                Return p.WaitForExit(milliseconds)
            Finally
                p.Kill(True)
            End Try
        End Using
    End Function

    Private Sub WriteFile(nombre As String, first As String, second As String)
        File.WriteAllText(target, String.Format("<paneles><panel><nombre>{0}</nombre><visible>{1}</visible></panel><panel><nombre>otro</nombre><visible>{2}</visible></panel></paneles>", nombre, first, second))
    End Sub

    Private Function Visible() As String()
        Return XDocument.Load(target).Descendants("visible").Select(Function(v) v.Value).ToArray()
    End Function

    <Fact>
    Public Sub ShowSetsThePanelVisible()
        WriteFile("panel1", "False", "False")
        Assert.True(ExitsWithin(30000, "panel1", "show"))
        Assert.Equal({"True", "False"}, Visible())
    End Sub

    <Fact>
    Public Sub HideSetsThePanelHidden()
        WriteFile("panel1", "True", "True")
        Assert.True(ExitsWithin(30000, "panel1", "hide"))
        Assert.Equal({"False", "True"}, Visible())
    End Sub

    <Fact>
    Public Sub NoArgumentsOpensTheMainWindow()
        Assert.False(ExitsWithin(5000))
    End Sub

    ' A missing file, or one whose XML is broken, keeps the window open and leaves the file as it was.
    <Theory>
    <InlineData(Nothing)>
    <InlineData("<paneles><panel><nombre>panel1</nombre>")>
    Public Sub UnreadableFileKeepsTheWindowOpen(content As String)
        If content IsNot Nothing Then File.WriteAllText(target, content)
        Assert.False(ExitsWithin(5000, "panel1", "show"))
        Assert.Equal(content, If(File.Exists(target), File.ReadAllText(target), Nothing))
    End Sub

    <Fact>
    Public Sub NoMatchingPanelSavesAndExitsUnchanged()
        WriteFile("panel2", "False", "True")
        Assert.True(ExitsWithin(30000, "panel1", "show"))
        Assert.Equal({"False", "True"}, Visible())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub
End Class
