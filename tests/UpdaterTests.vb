' The updater's jobs, run as the wallpaper program runs it: Update.exe in the programs' folder
' with the downloaded files in temp\. The relaunched program is a script that notes its arguments.
Public Class UpdaterTests
    ''' <summary>
    ''' Each test gets a new instance and therefore its own fresh folder.
    ''' </summary>
    Private ReadOnly mapa As String = Nova_Mapa()
    Private ReadOnly temp As String = Path.Combine(mapa, "temp")
    Private ReadOnly oznaka As String = Path.Combine(mapa, "relaunched.txt")

    Public Sub New()
        ' The relaunched program is a shell script that writes its arguments into relaunched.txt.
        ' An empty line means a relaunch without arguments.
        File.WriteAllText(Path.Combine(mapa, "Kiwi Random Wallpaper.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & oznaka & "'" & vbLf)
        Process.Start("chmod", "+x '" & Path.Combine(mapa, "Kiwi Random Wallpaper.exe") & "'").WaitForExit()
        Directory.CreateDirectory(temp)
        ' a.txt reads "old" in the program folder and "new" in temp, so a copy is visible.
        File.WriteAllText(Path.Combine(mapa, "a.txt"), "old")
        File.WriteAllText(Path.Combine(temp, "a.txt"), "new")
    End Sub

    ''' <summary>
    ''' Returns the relaunch's arguments, or Nothing when no relaunch happened.
    ''' </summary>
    Private Function Zagnan() As String
        ' The relaunch happens just before the updater ends.
        Threading.Thread.Sleep(1000)
        If File.Exists(oznaka) Then Return File.ReadAllText(oznaka).Trim()
        Return Nothing
    End Function

    <Fact>
    Public Sub Apply_copies_listed_files_relaunches_and_removes_temp()
        ' update.txt lists, one per line, paths relative to temp to copy into the program folder.
        File.WriteAllText(Path.Combine(temp, "update.txt"), "a.txt" & vbLf)
        Assert.Equal(0, Pozeni(mapa, "Update.exe", ""))
        Assert.Equal("new", File.ReadAllText(Path.Combine(mapa, "a.txt")))
        ' "" means the program was relaunched with no arguments.
        Assert.Equal("", Zagnan())
        Assert.False(Directory.Exists(temp))
    End Sub

    <Fact>
    Public Sub Entry_outside_the_folders_missing_or_failing_to_copy_is_reported_and_keeps_temp()
        File.WriteAllText(Path.Combine(mapa, "x"), "outside")
        ' The list holds an entry that leaves the folder, a missing file and a good entry. The
        ' exit code 2 matches the two bad entries, and the good one is still copied.
        File.WriteAllText(Path.Combine(temp, "update.txt"), "..\x" & vbLf & "missing.txt" & vbLf & "a.txt" & vbLf)
        Assert.Equal(2, Pozeni(mapa, "Update.exe", ""))
        Assert.Equal("new", File.ReadAllText(Path.Combine(mapa, "a.txt")))
        ' The entry outside the folders is not copied over x.
        Assert.Equal("outside", File.ReadAllText(Path.Combine(mapa, "x")))
        Assert.Null(Zagnan())
        Assert.True(File.Exists(Path.Combine(temp, "update.txt")))
        ' A copy that fails, here into a folder the program does not have yet, is reported the same way.
        Directory.CreateDirectory(Path.Combine(temp, "lang"))
        File.WriteAllText(Path.Combine(temp, "lang", "sl.txt"), "new")
        File.WriteAllText(Path.Combine(temp, "update.txt"), "lang\sl.txt" & vbLf)
        Assert.Equal(1, Pozeni(mapa, "Update.exe", ""))
        Assert.Null(Zagnan())
        Assert.True(File.Exists(Path.Combine(temp, "update.txt")))
    End Sub

    <Fact>
    Public Sub No_list_asks_to_download_and_does_not_relaunch()
        ' With no update.txt the exit code is 1, nothing is copied and nothing is relaunched.
        Assert.Equal(1, Pozeni(mapa, "Update.exe", ""))
        Assert.Null(Zagnan())
        Assert.Equal("old", File.ReadAllText(Path.Combine(mapa, "a.txt")))
    End Sub

    <Fact>
    Public Sub Silent_shows_nothing_and_relaunches_in_background()
        File.WriteAllText(Path.Combine(temp, "update.txt"), "a.txt" & vbLf & "missing.txt" & vbLf)
        ' In silent mode the exit code is 0 even with a failed entry. Only Zagnan shows the
        ' failure, since there is no relaunch.
        Assert.Equal(0, Pozeni(mapa, "Update.exe", "/silent"))
        Assert.Null(Zagnan())
        File.WriteAllText(Path.Combine(temp, "update.txt"), "a.txt" & vbLf)
        Assert.Equal(0, Pozeni(mapa, "Update.exe", "/silent"))
        ' A silent run relaunches the program with /background.
        Assert.Equal("/background", Zagnan())
        Assert.Equal("new", File.ReadAllText(Path.Combine(mapa, "a.txt")))
    End Sub
End Class
