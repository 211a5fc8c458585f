Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' The window's jobs, raised through its controls' own events, in a scratch working folder with a
''' Desktop folder of its own.
''' </summary>
Public Class Retr0MainTests
    Implements IDisposable
    ''' <summary>
    ''' Each test instance gets its own randomly named folder under the system temp folder, so tests
    ''' never share files.
    ''' </summary>
    Private ReadOnly Scratch As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Desktop As String = Path.Combine(Scratch, "Desktop")
    ''' <summary>
    ''' This is where the tests look for the program's temp folder once it is resolved against the
    ''' working folder Scratch: a folder C: holding Retr0-Temp.
    ''' </summary>
    Private ReadOnly TempFolder As String = Path.Combine(Scratch, "C:", "Retr0-Temp")
    Private ReadOnly Main As Retr0_Main

    Public Sub New()
        Directory.CreateDirectory(Desktop)
        ' Points the desktop folder at the scratch Desktop, so the window's Retr0-Files folder is
        ' made and removed there.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Desktop)
        ' Must come before the form is built, so that relative paths such as the temp folder
        ' resolve under Scratch.
        Directory.SetCurrentDirectory(Scratch)
        Main = New Retr0_Main()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        ' Leaves Scratch first, so that the working folder is not the one being deleted.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        ' Mono's IO can't remove the folder named "C:\Retr0-Temp\" that ExtractToDirectory leaves here.
        Process.Start("rm", "-rf " & Scratch).WaitForExit()
    End Sub

    Private Shared Sub Raise(control As Control, name As String, e As EventArgs)
        ' The protected On* method raises the event as real input would, so the window's own
        ' handlers run; looking it up on Control finds it for any control, and the call still
        ' reaches an override.
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    <Fact>
    Public Sub StartShowsVersionAndRemovesOldFiles()
        Directory.CreateDirectory(Path.Combine(Desktop, "Retr0-Files"))
        File.WriteAllText(Path.Combine(Desktop, "Retr0-Files", "old.txt"), "old")
        Main.Show()
        Assert.True(Main.Visible)
        Assert.Equal(Global.Retr0.My.MySettings.Default.VersionNumber, Main.VerLabel.Text)
        Assert.False(Directory.Exists(Path.Combine(Desktop, "Retr0-Files")))
    End Sub

    <Fact>
    Public Sub LeftButtonDragMovesTheFormAndRightButtonDoesNot()
        Main.Show()
        Dim start As Point = Main.Location
        ' Pressing at (10,10) and moving to (40,25) is an offset of (30,15), which the form's
        ' location should follow.
        Raise(Main.TPanel, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
        Raise(Main.TPanel, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 25, 0))
        Raise(Main.TPanel, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 40, 25, 0))
        Assert.Equal(New Point(start.X + 30, start.Y + 15), Main.Location)
        ' A right-button drag of (80,80) from (10,10) to (90,90) must leave the location where the
        ' left drag put it.
        Raise(Main.TPanel, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Raise(Main.TPanel, "OnMouseMove", New MouseEventArgs(MouseButtons.Right, 0, 90, 90, 0))
        Assert.Equal(New Point(start.X + 30, start.Y + 15), Main.Location)
    End Sub

    <Fact>
    Public Sub ExitButtonHighlightsAndRemovesTheTempFolder()
        Main.Show()
        Raise(Main.ExitButton, "OnMouseHover", EventArgs.Empty)
        Assert.Equal(Color.FromArgb(163, 24, 60), Main.ExitButton.BackColor)
        Raise(Main.ExitButton, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(Color.FromArgb(224, 45, 90), Main.ExitButton.BackColor)
        ' The folder is made here so that the click's removal of it can be seen.
        Directory.CreateDirectory(TempFolder)
        Raise(Main.ExitButton, "OnClick", EventArgs.Empty)
        ' Application.Exit posts a quit message: take it off the queue, or the next modal box quits.
        Application.DoEvents()
        Assert.False(Directory.Exists(TempFolder))
        Assert.True(Main.IsDisposed)
    End Sub

    ''' <summary>Runs show and closes the first message box that it opens; returns "title: text".</summary>
    Private Function CloseMessageBox(show As Action) As String
        Dim shown As String = Nothing
        ' The timer ticks on this thread; the message box's modal loop keeps ticks coming while
        ' show blocks, so the box can be closed from inside. If no box opens, show returns and
        ' shown stays Nothing.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box IsNot Main Then
                            ' The text is read from the box's private msgbox_text field, since the
                            ' box offers no public one.
                            shown = box.Text & ": " & box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                            box.Close()
                            Exit For
                        End If
                    Next
                End Sub
            closer.Start()
            show()
        End Using
        Return shown
    End Function

    <Fact>
    Public Sub AboutShowsTheDeveloper()
        Main.Show()
        Assert.Equal("About: Developed By: Sample Developer",
                     CloseMessageBox(Sub() Raise(Main.Retr0Label, "OnClick", EventArgs.Empty)))
    End Sub

    <Fact>
    Public Sub DownloadReplacesTheDesktopFolderWithTheServedFiles()
        Dim served As String = Path.Combine(Scratch, "served", "Retr0-Files")
        Directory.CreateDirectory(Path.Combine(served, "Programs"))
        File.WriteAllText(Path.Combine(served, "README.txt"), "read me")
        File.WriteAllText(Path.Combine(served, "Programs", "Tool.bat"), "@echo tool")
        ' Binding to port 0 makes the system pick a free port; the probe is stopped so that
        ' FilesServer can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        ' The name Retr0-Files matches the served folder, so the server sends a zip whose entries
        ' sit under Retr0-Files-master/.
        Global.Retr0.My.MySettings.Default("DownloadAddress") = "http://127.0.0.1:" & port & "/Retr0-Files/zip/master"
        Dim files As String = Path.Combine(Desktop, "Retr0-Files")
        ' Disposing the listener at End Using stops it, which ends the serving thread through its
        ' Catch When clause.
        Using FilesServer.Start(port, Path.Combine(Scratch, "served"))
            Main.Show()
            ' The old file is written after Show, because Show removes the Desktop folder; the
            ' download must replace it.
            Directory.CreateDirectory(files)
            File.WriteAllText(Path.Combine(files, "old.txt"), "old")
            Main.DLButton.PerformClick()
            Dim deadline As Date = Date.Now.AddSeconds(30)
            ' The download runs while events are pumped; the 30-second deadline keeps a stuck
            ' download from hanging the test, which then fails on the label.
            While Main.PGLabel.Text <> "Complete!" AndAlso Date.Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End While
        End Using
        Assert.Equal("Complete!", Main.PGLabel.Text)
        Assert.Equal(500, Main.Fronting.Width)
        ' Relative paths with forward slashes, sorted, so the order from GetFiles does not matter.
        Assert.Equal({"Programs/Tool.bat", "README.txt"},
                     Directory.GetFiles(files, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(files.Length + 1)).OrderBy(Function(f) f))
        Assert.Equal("read me", File.ReadAllText(Path.Combine(files, "README.txt")))
        Assert.Equal("@echo tool", File.ReadAllText(Path.Combine(files, "Programs", "Tool.bat")))
        Assert.False(Directory.Exists(TempFolder))
    End Sub

    <Fact>
    Public Sub DownloadFromAnUnreachableServerStopsAndRemovesTheTempFolder()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        ' The port is read while the probe still holds it and then freed, so nothing listens there
        ' and the connection fails.
        Global.Retr0.My.MySettings.Default("DownloadAddress") = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/Retr0-Files/zip/master"
        probe.Stop()
        Main.Show()
        Dim shown As String = CloseMessageBox(
            Sub()
                Main.DLButton.PerformClick()
                ' Runs inside CloseMessageBox, so the error box that the failure opens is closed
                ' while the loop waits for the window's Timer to stop.
                While Main.Timer.Enabled
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                End While
            End Sub)
        Assert.Equal("Error!: Download Failed!", shown)
        Assert.Equal(0, Main.Fronting.Width)
        Assert.False(Directory.Exists(TempFolder))
    End Sub
End Class
