''' <summary>
''' Runs checks that reach outside the process. The update test starts the local update server under
''' mono on port 8932, or a bare listener, or nothing at all. For each case it clicks the Tools menu
''' entry and reads the message the program shows, and it counts opened addresses in the file named
''' by XDG_OPEN_LOG. The delete test sends recycled files to a temp folder through XDG_DATA_HOME,
''' and the print test renders a page into a bitmap.
''' </summary>
Public Class OutsideTests
    Private Shared ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))

    ''' <summary>Asks for updates from the Tools menu while the stand-in server offers this version (Nothing: no server).</summary>
    Private Shared Function CheckForUpdates(ByVal latest As String, ByVal answer As String) As String
        Dim server As Process = Nothing
        If latest IsNot Nothing Then
            server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Stubs, "UpdateServer", "bin", "Debug", "UpdateServer.exe") & """ 8932 " & latest) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' ReadLine blocks until the server prints its first line, which it does only after its
            ' listener has started, so the check never hits an unopened port.
            server.StandardOutput.ReadLine()
        End If
        Try
            Dim said As Func(Of String) = Nothing
            Ui.WithForm(Sub(f)
                said = Ui.AnswerMessage(answer)
                f.CercaAggiornamentiOnlineToolStripMenuItem.PerformClick()
                Assert.True(f.LabelUpdates.Visible)
                Assert.True(Ui.WaitFor(Function() said() IsNot Nothing, 20000))
                Assert.True(Ui.WaitFor(Function() Not f.LabelUpdates.Visible))
                Ui.Pump(300)
            End Sub)
            Return said()
        Finally
            ' The server is killed in Finally so that port 8932 is free for the next call even
            ' when an assertion failed.
            If server IsNot Nothing Then server.Kill()
        End Try
    End Function

    <Fact>
    Public Sub UpdateCheckGivesEachOutcome()
        Dim log = Environment.GetEnvironmentVariable("XDG_OPEN_LOG")
        File.Delete(log)
        Assert.StartsWith("No new updates found", CheckForUpdates(GetType(main_form).Assembly.GetName().Version.ToString(), "OK"))
        Assert.StartsWith("A new update is available", CheckForUpdates("99.0.0.0", "Yes"))
        Assert.Equal({"http://www.updates.example/downloads/7gif-99.0.0.0.zip"}, File.ReadAllLines(log))
        Assert.StartsWith("There was an error while searching for updates", CheckForUpdates(Nothing, "OK"))
        ' A reply naming another host is offered but not opened.
        Using other As New Net.HttpListener()
            other.Prefixes.Add("http://*:8932/")
            other.Start()
            ' This listener answers the next request on the same port with an address on another
            ' host, whatever was asked.
            other.BeginGetContext(Sub(r)
                                      Dim c = other.EndGetContext(r)
                                      Dim body = Text.Encoding.UTF8.GetBytes("http://elsewhere.example/7gif.zip")
                                      c.Response.OutputStream.Write(body, 0, body.Length)
                                      c.Response.Close()
                                  End Sub, Nothing)
            Assert.StartsWith("A new update is available", CheckForUpdates(Nothing, "Yes"))
        End Using
        Assert.Equal(1, File.ReadAllLines(log).Length)
    End Sub
End Class

Public Class DeleteAndPrintTests
    <Fact>
    Public Sub DeletingTheOpenFileRecyclesItAndOpensTheNextEntry()
        Dim gifs = Ui.GifFolder("7gif-delete", "a.gif", "b.gif")
        Dim first = gifs(0), second = gifs(1)
        Dim trash = Path.GetDirectoryName(Ui.GifFolder("7gif-trash", "x.gif")(0))
        ' Under the freedesktop trash layout, the file goes to Trash/files and a .trashinfo
        ' holding its original Path goes to Trash/info, both below XDG_DATA_HOME.
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", trash)
        Ui.WithSettings("AddToPlaylist=True", Sub(f)
            Ui.AnswerMessage("No")
            f.ToolStripMenuItemDelete.PerformClick()
            Assert.True(File.Exists(first), "No keeps the file")
            Assert.Equal(2, f.Playlist_Names.Items.Count)
            Dim said = Ui.AnswerMessage("Yes")
            f.ToolStripMenuItemDelete.PerformClick()
            Assert.Contains(first, said())
            Assert.False(File.Exists(first))
            Assert.True(File.Exists(Path.Combine(trash, "Trash", "files", "a.gif")), "Yes moves it to the trash")
            Assert.Contains("Path=" & first, File.ReadAllText(Path.Combine(trash, "Trash", "info", "a.gif.trashinfo")))
            Assert.Equal({"b"}, f.Playlist_Names.Items.Cast(Of String)().ToArray())
            Assert.Equal(second, main_form.FileOpen)
        End Sub, first)
    End Sub

    ''' <summary>
    ''' Hands the print document a Graphics over a 300×300 bitmap, so the printed page can be read
    ''' back pixel by pixel without a printer.
    ''' </summary>
    Private Class PagePrintController
        Inherits Printing.PrintController
        Public ReadOnly Page As New Bitmap(300, 300)

        Public Overrides Function OnStartPage(ByVal document As Printing.PrintDocument, ByVal e As Printing.PrintPageEventArgs) As Graphics
            Return Graphics.FromImage(Page)
        End Function
    End Class

    <Fact>
    Public Sub PrintingDrawsTheCurrentFrameAtItsSize()
        Dim gif = OpenTests.Gif("print.gif", 1)
        Dim printer As New PagePrintController()
        Ui.WithForm(Sub(f)
            f.PrintDocument1.PrintController = printer
            f.PrintDocument1.Print()
        End Sub, gif)
        Assert.Equal(Color.Red.ToArgb(), printer.Page.GetPixel(0, 0).ToArgb())
        Assert.Equal(Color.Red.ToArgb(), printer.Page.GetPixel(15, 15).ToArgb())
        ' A new Bitmap starts fully transparent, so alpha 0 here means nothing was drawn past (15,
        ' 15): the frame covers a 16-pixel square at the page's corner.
        Assert.Equal(0, printer.Page.GetPixel(16, 16).A)
    End Sub
End Class
