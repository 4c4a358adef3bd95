Imports System.IO
Imports System.Threading

Public Class Kiwi_Updater_MAIN

    Private Sub Kiwi_Updater_MAIN_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim silent As Boolean = False

        Dim dir As String = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Dim tempdir As String = dir & "temp" & "\"
        Dim JOBS As String = tempdir & "update.txt"

        Dim ErrorOccured As Boolean = False

        ' The /silent switch hides the window and suppresses every message box, and on relaunch it
        ' adds the /background argument.
        If My.Application.CommandLineArgs.Contains("/silent") Then
            Me.Visible = False
            silent = True
        Else
            Label1.Text = "Loading..."
            Label2.Text = ""
            Me.Visible = True
        End If

        ' DoEvents lets the form paint before the thread blocks, and the sleep gives the main
        ' program time to exit.
        My.Application.DoEvents()
        Thread.Sleep(3000)

        Dim StartedDate As DateTime = DateTime.Now
        ' Re-checks continuously while more than one process of that name runs, giving up about 4
        ' seconds after StartedDate.
        While System.Diagnostics.Process.GetProcessesByName("Kiwi Random Wallpaper").Length > 1
            If (Date.Now - StartedDate).TotalSeconds < 4.0 Then
                Continue While
            Else
                Exit While
            End If
        End While

        ' Without the job list there is nothing to copy, so the process ends at once.
        If Not IO.File.Exists(JOBS) Then
            If silent = False Then
                MsgBox("Files for updating do not exist. Please run Kiwi Random Wallpaper and download updates!", MsgBoxStyle.Critical)
            End If
            End
        End If

        Try
            Label1.Text = "Updating:"
            Using sr As StreamReader = New StreamReader(JOBS)
                Dim line As String
                Do
                    line = sr.ReadLine()
                    ' In Visual Basic a Nothing string compares equal to "", so reaching end of
                    ' file stops the loop just as a blank line does.
                    If line = "" Then Exit Do
                    Label2.Text = line
                    My.Application.DoEvents()
                    Dim FROM_LOCAL As String = tempdir & line
                    Dim TO_LOCAL As String = dir & line
                    ' Both paths must resolve inside their folders, so a name such as ..\x.exe
                    ' fails and is counted as an error while the remaining lines still run.
                    If IsInsideFolder(tempdir, FROM_LOCAL) AndAlso IsInsideFolder(dir, TO_LOCAL) AndAlso IO.File.Exists(FROM_LOCAL) Then
                        IO.File.Copy(FROM_LOCAL, TO_LOCAL, True)
                    Else
                        If silent = False Then
                            MsgBox("Error updating files! Check if Kiwi Random Wallper is closed and run the updater again." & vbNewLine & vbNewLine & "Error:" & vbNewLine & "Can't update " & line & " file!", MsgBoxStyle.Critical)
                        End If
                        ErrorOccured = True
                    End If
                Loop While Not line Is Nothing
                sr.Close()
            End Using
        Catch ex As Exception
            If silent = False Then
                MsgBox("Error updating files. Check if Kiwi Random Wallpaper is closed and run the updater again." & vbNewLine & vbNewLine & "Error:" & vbNewLine & ex.ToString, MsgBoxStyle.Critical)
            End If
            ErrorOccured = True
        End Try

        Label1.Text = "Launching..."
        Label2.Text = ""
        My.Application.DoEvents()

        ' A failed entry or an exception while copying blocks relaunch and cleanup, which keeps
        ' temp for a rerun.
        If Not ErrorOccured Then
            Try
                If silent = True Then
                    Shell("""" & dir & "Kiwi Random Wallpaper.exe"" /background", AppWinStyle.NormalFocus)
                Else
                    Shell("""" & dir & "Kiwi Random Wallpaper.exe""", AppWinStyle.NormalFocus)
                End If
            Catch ex As Exception

            End Try

            Try
                My.Computer.FileSystem.DeleteDirectory(tempdir, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception

            End Try
        End If
        ' Keeps the final label on screen for three seconds before End terminates the process.
        Thread.Sleep(3000)
        End
    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and tests the prefix case-insensitively. Appending the
    ''' separator stops C:\app\temp from matching C:\app\temp2\f.txt.
    ''' </summary>
    Private Shared Function IsInsideFolder(folder As String, path As String) As Boolean
        Dim root As String = IO.Path.GetFullPath(folder)
        If Not root.EndsWith(IO.Path.DirectorySeparatorChar.ToString()) Then
            root &= IO.Path.DirectorySeparatorChar
        End If
        Return IO.Path.GetFullPath(path).StartsWith(root, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
