' The tests' surroundings: the stand-in server on a loopback port that the program reaches through
' http_proxy, the browser engine stand-in, and one UI thread on which the program's forms live (VB's
' default instances belong to the thread that makes them).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Okolje
    Public Const Vrata As Integer = 8091
    Public Streznik As Process
    Private Nadzor As Form
    ' An exception that the program's UI code let through.
    Private Napaka As Exception
    Private ReadOnly Zacetek As Object = Zacni()

    Private Function Zacni() As Object
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Vrata)
        Environment.SetEnvironmentVariable("MONO_BROWSER_ENGINE", "webkit")
        Zazeni_Streznik()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Ustavi_Streznik()
        ' The thread must not touch this module before its initialiser ends.
        Dim Pripravljen As New Threading.ManualResetEvent(False)
        Dim f As Form = Nothing
        Dim Nit As New Threading.Thread(Sub()
                                            f = New Form
                                            Dim h As IntPtr = f.Handle
                                            Pripravljen.Set()
                                            Application.Run()
                                        End Sub)
        Nit.SetApartmentState(Threading.ApartmentState.STA)
        Nit.IsBackground = True
        Nit.Start()
        Pripravljen.WaitOne()
        Nadzor = f
        AddHandler Application.ThreadException, Sub(s, e) Napaka = e.Exception
        Return Nothing
    End Function

    Public Sub Zazeni_Streznik()
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Bin, "server", "StubServer.exe") & """ " & Vrata)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Streznik = Process.Start(psi)
        Streznik.StandardOutput.ReadLine()
    End Sub

    Public Sub Ustavi_Streznik()
        If Streznik IsNot Nothing AndAlso Not Streznik.HasExited Then
            Streznik.Kill()
            Streznik.WaitForExit()
        End If
    End Sub

    ' Runs on the UI thread and waits for it.
    Public Sub Na_UI(Akcija As Action)
        Nadzor.Invoke(Akcija)
    End Sub

    Public Function Na_UI(Of T)(Funkcija As Func(Of T)) As T
        Return Nadzor.Invoke(Funkcija)
    End Function

    ' Starts on the UI thread without waiting: for what shows a message box.
    Public Sub Zacni_na_UI(Akcija As Action)
        Nadzor.BeginInvoke(Akcija)
    End Sub

    ' Waits until the condition, checked on the UI thread, holds.
    Public Sub Pocakaj(Pogoj As Func(Of Boolean), Optional Sekunde As Integer = 30)
        Dim Konec As Date = Date.Now.AddSeconds(Sekunde)
        Do Until Na_UI(Pogoj)
            If Napaka IsNot Nothing Then Throw New Exception("the program failed", Napaka)
            If Date.Now > Konec Then Throw New TimeoutException("waited " & Sekunde & " s")
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ' Clicks OK on the message boxes shown within the time given and returns how many there were.
    Public Function Potrdi_Sporocila(Sekunde As Integer) As Integer
        Dim n As Integer = 0
        Dim Konec As Date = Date.Now.AddSeconds(Sekunde)
        Do Until Date.Now > Konec
            n += Klikni("OK")
            Threading.Thread.Sleep(200)
        Loop
        Return n
    End Function

    ' The program's default instances and settings; use them on the UI thread only.
    Public ReadOnly Property Okno As Kiwi_Random_Wallpaper.MAIN
        Get
            Return Kiwi_Random_Wallpaper.My.MyProject.Forms.MAIN
        End Get
    End Property

    Public ReadOnly Property Predogled As Kiwi_Random_Wallpaper.Slika_Pokazi
        Get
            Return Kiwi_Random_Wallpaper.My.MyProject.Forms.Slika_Pokazi
        End Get
    End Property

    Public ReadOnly Property Nastavitve As Kiwi_Random_Wallpaper.My.MySettings
        Get
            Return Kiwi_Random_Wallpaper.My.MySettings.Default
        End Get
    End Property

    ' A fresh main window on a new wallpaper folder, loaded as at the program's start.
    Public Sub Odpri_Okno()
        Dim Mapa As String = Path.Combine(Path.GetTempPath(), "kiwi_slike_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Na_UI(Sub()
                  If Kiwi_Random_Wallpaper.My.MyProject.Forms.Slika_Pokazi IsNot Nothing Then Predogled.Dispose()
                  Okno.Dispose()
                  Okno.Mapa_za_Shranjevanje_Slik = Mapa
                  Okno.Show()
              End Sub)
    End Sub
End Module
