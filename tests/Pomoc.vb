' Helpers for the tests: the built programs' folder and running one as a user does.
Module Pomoc
    Public ReadOnly Koren As String = Najdi_Koren()
    Public ReadOnly Bin As String = Path.Combine(Koren, "bin")

    Private Function Najdi_Koren() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(d.FullName, "bin", "Update.exe"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    ' A fresh folder holding the built programs, as shipped.
    Public Function Nova_Mapa() As String
        Dim mapa As String = Path.Combine(Path.GetTempPath(), "kiwi_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mapa)
        For Each f As String In Directory.GetFiles(Bin)
            File.Copy(f, Path.Combine(mapa, Path.GetFileName(f)))
        Next
        Return mapa
    End Function

    ' Starts exe under Mono with MONO_IOMAP=all, clicks OK on every message box it shows and
    ' returns how many there were once it has ended.
    Public Function Pozeni(mapa As String, exe As String, args As String) As Integer
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(mapa, exe) & """ " & args)
        psi.UseShellExecute = False
        psi.WorkingDirectory = mapa
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi)
        Dim sporocila As Integer = 0
        Dim konec As Date = Date.Now.AddSeconds(60)
        Do Until p.WaitForExit(500) OrElse Date.Now > konec
            sporocila += Klikni("OK")
        Loop
        If Not p.HasExited Then p.Kill()
        Return sporocila
    End Function

    ' Ends every process started from that folder, and those they start meanwhile (3 s without one).
    Public Sub Koncaj_Procese(mapa As String)
        Dim mirno As Integer = 0
        Do While mirno < 15
            mirno += 1
            For Each d As String In Directory.GetDirectories("/proc")
                Try
                    If File.ReadAllText(Path.Combine(d, "cmdline")).Contains(mapa) Then
                        Process.GetProcessById(CInt(Path.GetFileName(d))).Kill()
                        mirno = 0
                    End If
                Catch
                End Try
            Next
            Threading.Thread.Sleep(200)
        Loop
    End Sub

    ' Clicks every button (window) of that text on the screen and returns how many there were.
    Public Function Klikni(Besedilo As String) As Integer
        Dim Okna As String() = Xdotool("search --name ^" & Besedilo & "$").Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        For Each okno As String In Okna
            Xdotool("mousemove --window " & okno & " 5 5 click 1")
        Next
        Return Okna.Length
    End Function

    Public Function Xdotool(args As String) As String
        Dim psi As New ProcessStartInfo("xdotool", args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Using p As Process = Process.Start(psi)
            Dim izhod As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return izhod
        End Using
    End Function
End Module
