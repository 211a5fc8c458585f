' Runs a borderless window that downloads a zip archive, unpacks it and places its contents in a
' Retr0-Files folder on the desktop, with a timer-driven bar reporting progress. The mouse
' handlers let the user drag the window by its body or by TPanel. DLButton resets the bar and
' starts the timer. Each tick widens the bar and runs a stage when the width reaches a set value.
' The desktop folder is cleared on load, and C:\Retr0-Temp is removed when the exit button is
' used.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing
Imports Microsoft.VisualBasic
Public Class Retr0_Main
    ' WTF Dragging
    Private IsFormBeingDragged As Boolean = False
    ''' <summary>
    ''' Cursor position at left-button press, relative to whichever control was pressed; MouseMove
    ''' uses it as the fixed grab offset.
    ''' </summary>
    Private MouseDownX As Integer
    Private MouseDownY As Integer
    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles TPanel.MouseDown, MyBase.MouseDown
        If e.Button <> MouseButtons.Left Then Return
        IsFormBeingDragged = True
        MouseDownX = e.X
        MouseDownY = e.Y
    End Sub
    Private Sub Me_MouseUp(sender As Object, e As MouseEventArgs) Handles TPanel.MouseUp, MyBase.MouseUp
        If e.Button <> MouseButtons.Left Then Return
        IsFormBeingDragged = False
    End Sub
    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles TPanel.MouseMove, MyBase.MouseMove
        If IsFormBeingDragged Then
            ' Moving the form by the cursor's drift from the grab point keeps the cursor over the
            ' same spot. For example, pressing at (50,20) and moving to (60,25) shifts the window
            ' by (10,5).
            Me.Location = New Point(Me.Location.X + (e.X - MouseDownX), Me.Location.Y + (e.Y - MouseDownY))
        End If
    End Sub

    ' Other Stuff
    Private PreCheck As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\Retr0-Files" ' >:(
    Private Sub Retr0_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any desktop copy left from an earlier run is removed at startup.
        If My.Computer.FileSystem.DirectoryExists(PreCheck) Then
            My.Computer.FileSystem.DeleteDirectory(PreCheck, DeleteDirectoryOption.DeleteAllContents)
        End If
        VerLabel.Text = My.Settings.VersionNumber
    End Sub
    ' Exit Button
    Private Sub ExitButton_MouseHover(sender As Object, e As EventArgs) Handles ExitButton.MouseHover
        ' A darker shade while hovered; MouseLeave restores the normal color.
        ExitButton.BackColor = Color.FromArgb(163, 24, 60)
    End Sub
    Private Sub ExitButton_MouseLeave(sender As Object, e As EventArgs) Handles ExitButton.MouseLeave
        ExitButton.BackColor = Color.FromArgb(224, 45, 90)
    End Sub
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' The temp folder is removed before exiting so no download leftovers stay behind.
        If My.Computer.FileSystem.DirectoryExists("C:\Retr0-Temp") Then
            My.Computer.FileSystem.DeleteDirectory("C:\Retr0-Temp", DeleteDirectoryOption.DeleteAllContents)
        End If
        Application.Exit()
    End Sub

    ' DL Button
    Private MoveTo As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\Retr0-Files" ' >:(
    Private Sub DLButton_Click(sender As Object, e As EventArgs) Handles DLButton.Click
        ' Resetting the width to 0 lets the stage checks on 100 and 200 fire again on every run.
        Fronting.Width = 0
        PGLabel.Text = "Preparing..."
        Timer.Start()
    End Sub
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        With Fronting
            ' Starting from 0, each tick adds 10, so stages fire on tick 10 (width 100) and tick
            ' 20 (width 200), and tick 50 (width 500) stops the timer.
            .Width += 10
        End With
        If Fronting.Width >= 500 Then
            Timer.Stop()
            PGLabel.Text = "Complete!"
        End If

        If Fronting.Width = 100 Then
            ' The download runs inside a tick, so the bar stays still until the download, unzip
            ' and move finish.
            If My.Computer.Network.IsAvailable = True Then
                PGLabel.Text = "Downloading..."
                If My.Computer.FileSystem.DirectoryExists("C:\Retr0-Temp") Then
                    My.Computer.FileSystem.DeleteDirectory("C:\Retr0-Temp", DeleteDirectoryOption.DeleteAllContents)
                End If
                ' A fresh temp folder is created so the archive lands in an empty directory.
                My.Computer.FileSystem.CreateDirectory("C:\Retr0-Temp")
                Try
                    My.Computer.Network.DownloadFile(
                        My.Settings.DownloadAddress,
                        "C:\Retr0-Temp\Retr0-Files-master.zip",
                        "",
                        "",
                        False,
                        500,
                        False
                    )
                    ' The move below expects the archive to unpack into a Retr0-Files-master
                    ' folder.
                    System.IO.Compression.ZipFile.ExtractToDirectory("C:\Retr0-Temp\Retr0-Files-master.zip", "C:\Retr0-Temp\")
                    If My.Computer.FileSystem.DirectoryExists(PreCheck) Then
                        ' The old desktop copy is deleted first so the move does not collide with
                        ' an existing target; PreCheck and MoveTo hold the same path.
                        My.Computer.FileSystem.DeleteDirectory(PreCheck, DeleteDirectoryOption.DeleteAllContents)
                        My.Computer.FileSystem.MoveDirectory("C:\Retr0-Temp\Retr0-Files-master\", MoveTo)
                    ElseIf My.Computer.FileSystem.DirectoryExists(PreCheck) = False Then
                        My.Computer.FileSystem.MoveDirectory("C:\Retr0-Temp\Retr0-Files-master\", MoveTo)
                    End If
                Catch ex As Exception
                    ' A failed download, extraction or move stops the bar like a lost connection
                    ' does, and the temp folder goes with it.
                    Timer.Stop()
                    ' Resetting the width stops the later stages from being reached.
                    Fronting.Width = 0
                    My.Computer.FileSystem.DeleteDirectory("C:\Retr0-Temp", DeleteDirectoryOption.DeleteAllContents)
                    MsgBox("Download Failed!", MsgBoxStyle.OkOnly, "Error!")
                End Try
            ElseIf My.Computer.Network.IsAvailable = False Then
                Timer.Stop()
                Fronting.Width = 0
                MsgBox("No Internet Connection!", MsgBoxStyle.OkOnly, "Error!")
            End If
        End If
        If Fronting.Width = 200 Then
            PGLabel.Text = "Cleaning..."
            ' Removes the archive and the rest of the temp folder once the files have been moved
            ' to the desktop.
            My.Computer.FileSystem.DeleteDirectory("C:\Retr0-Temp", DeleteDirectoryOption.DeleteAllContents)
        End If
    End Sub

    ' About
    Private Sub Retr0Label_Click(sender As Object, e As EventArgs) Handles Retr0Label.Click
        MsgBox("Developed By: Sample Developer", MsgBoxStyle.OkOnly, "About")
    End Sub
End Class
