''' <summary>
''' Downloads an update list and the files it names into a temp folder beside the program, then
''' launches Update.exe and ends the program. A small progress window built in code shows the
''' current step and file name, but when Silent is set the window is never shown and no message
''' boxes appear. Names are read line by line from update.txt at MAIN.KRW_Update_URL and fetched
''' from its update/ folder, and any name whose full path leaves the temp folder is skipped. Any
''' download error returns without launching the updater.
''' </summary>
Module Posodobi
    Public Sub Prenesi_Posodobitev(Silent As Boolean)
        Dim f As New Form
        Dim l2 As New Label
        Dim updateFileName As String
        Dim l3 As New Label
        Dim pic1 As New PictureBox

        With f
            .StartPosition = FormStartPosition.CenterScreen
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            .Text = "Update"
            .Width = 250
            .Height = 100

            l3.Text = ""
            l3.AutoSize = True

            l2.Text = "Connecting..."
            l2.AutoSize = True

            pic1.Image = My.Resources.kiwi_random_wallpaper_ura
            pic1.SizeMode = PictureBoxSizeMode.AutoSize

            .Controls.Add(l2)
            .Controls.Add(l3)
            .Controls.Add(pic1)

            l3.Top = (.Height / 2) - (l3.Height) - 2
            l3.Left = 70

            l2.Top = l3.Top - l2.Height - 3
            l2.Left = l3.Left

            pic1.Top = 24
            pic1.Left = 30

            If Not Silent Then
                .Show()
                My.Application.DoEvents()
            End If
        End With

        Try
            ' MkDir throws if the folder already exists, and ignoring that lets an existing temp
            ' folder be reused.
            MkDir(My.Application.Info.DirectoryPath & "\temp")
        Catch ex As Exception

        End Try

        Dim tempUpdatePath As String = My.Application.Info.DirectoryPath & "\temp\"
        ' This resolved path, with its trailing separator, is the prefix that every target path
        ' must start with.
        Dim tempUpdateFullPath As String = System.IO.Path.GetFullPath(tempUpdatePath)

        l2.Text = "Downloading..."
        My.Application.DoEvents()

        Try
            ' The arguments are empty credentials, no progress UI, a 4000 ms timeout, and
            ' overwrite enabled.
            My.Computer.Network.DownloadFile(MAIN.KRW_Update_URL & "update.txt",
                                     tempUpdatePath & "update.txt",
                                     "", "",
                                     False, 4000, True)

            Using sr As New System.IO.StreamReader(tempUpdatePath & "update.txt")
                Do
                    updateFileName = sr.ReadLine()
                    'prazna vrstica ali konec seznama ga konča, kot v Update.exe
                    If updateFileName = "" Then Exit Do

                    l3.Text = updateFileName
                    My.Application.DoEvents()

                    ' GetFullPath resolves "..", so a name like "..\x.exe" lands outside temp,
                    ' fails the prefix test and is skipped.
                    Dim targetPath As String = System.IO.Path.GetFullPath(tempUpdatePath & updateFileName)
                    If Not targetPath.StartsWith(tempUpdateFullPath, StringComparison.OrdinalIgnoreCase) Then
                        Continue Do
                    End If

                    My.Computer.Network.DownloadFile(MAIN.KRW_Update_URL & "update/" & updateFileName,
                                                 targetPath,
                                                 "", "",
                                                 False, 4000, True)

                Loop Until updateFileName Is Nothing
                sr.Close()
            End Using

        Catch ex As Exception
            'brez vseh datotek se Update.exe ne zažene, program teče naprej
            If Not Silent Then
                MsgBox("Error downloading the update. Please try again later.", MsgBoxStyle.Critical)
            End If
            Exit Sub
        Finally
            ' This runs on both success and error, so the window is disposed before Exit Sub
            ' returns.
            f.Dispose()
        End Try

        Try
            If Silent Then
                ' The path is quoted so folders with spaces work, and /silent is passed only in
                ' Silent mode.
                Shell("""" & IO.Path.Combine(My.Application.Info.DirectoryPath, "Update.exe") & """ /silent", AppWinStyle.NormalFocus)
            Else
                Shell("""" & IO.Path.Combine(My.Application.Info.DirectoryPath, "Update.exe") & """", AppWinStyle.NormalFocus)
            End If

        Catch ex As Exception
            If Not Silent Then
                MsgBox("Update.exe is missing. Please reinstall the application!", MsgBoxStyle.Critical)
            End If
        End Try

        'ikono umakne iz traya že tu: pod Mono se sicer konec programa ustavi
        MAIN.NotifyIcon1.Visible = False
        End
    End Sub
End Module
