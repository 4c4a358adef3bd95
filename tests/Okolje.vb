' The tests' surroundings: the stand-in server on a loopback port that the program reaches through
' http_proxy, the browser engine stand-in, and one UI thread on which the program's forms live (VB's
' default instances belong to the thread that makes them).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Okolje
    ' A free port: test runs at the same time don't meet.
    Public ReadOnly Vrata As Integer = Prosta_Vrata()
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

    Public Function Prosta_Vrata() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Any, 0)
        l.Start()
        Prosta_Vrata = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

    Public Sub Zazeni_Streznik()
        Streznik = Nov_Streznik(Vrata, "")
    End Sub

    ' A stand-in server on that port with its data in that folder ("": the one in stubs/). A shell runs
    ' it and ends it when its input closes: in Ustavi, or when the test run ends in any way.
    Public Function Nov_Streznik(Na_Vratih As Integer, Podatki As String) As Process
        Dim psi As New ProcessStartInfo("sh", "-c ""mono '" & Path.Combine(Bin, "server", "StubServer.exe") & "' " & Na_Vratih & If(Podatki = "", "", " '" & Podatki & "'") & " & read x; kill $!; wait $!""")
        psi.UseShellExecute = False
        psi.RedirectStandardInput = True
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        p.StandardOutput.ReadLine()
        ' The rest of its log, so that it never waits on a full pipe.
        Threading.Tasks.Task.Run(Sub() p.StandardOutput.ReadToEnd())
        Return p
    End Function

    Public Sub Ustavi(Streznik As Process)
        If Not Streznik.HasExited Then Streznik.StandardInput.Close()
        Streznik.WaitForExit()
    End Sub

    Public Sub Ustavi_Streznik()
        If Streznik IsNot Nothing Then Ustavi(Streznik)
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

    ' Clicks the button of that text on the message box or dialog that shows within 10 s.
    Public Sub Odgovori(Gumb As String)
        Pocakaj_Okno(Gumb)
        Klikni(Gumb)
    End Sub

    ' Waits until a window (a control) of that text is on the screen.
    Public Sub Pocakaj_Okno(Besedilo As String)
        Dim Konec As Date = Date.Now.AddSeconds(10)
        Do While Xdotool("search --name ^" & Besedilo & "$") = ""
            If Date.Now > Konec Then Throw New TimeoutException("no window " & Besedilo)
            Threading.Thread.Sleep(200)
        Loop
    End Sub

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
        ' The folder is set before anything else: closing the preview cleans the folder of the
        ' window that is there (the first one would use the user's own).
        Na_UI(Sub()
                  Okno.Mapa_za_Shranjevanje_Slik = Mapa
                  Predogled.Dispose()
                  Okno.Dispose()
                  Okno.Mapa_za_Shranjevanje_Slik = Mapa
                  Okno.Show()
              End Sub)
    End Sub

    ' A fresh main window whose random wallpaper (any category, any size) is shown in the preview.
    Public Sub Odpri_Predogled()
        Na_UI(Sub()
                  Nastavitve.Nastavitve_Get_Images_from_Different_Res = True
                  Nastavitve.Nastavitve_Get_Different_Res_Style = 0
              End Sub)
        Odpri_Okno()
        Pocakaj(Function() Okno.Button1.Enabled)
        Na_UI(Sub() Okno.Button1.PerformClick())
        Pocakaj(Function() Kiwi_Random_Wallpaper.My.MyProject.Forms.Slika_Pokazi IsNot Nothing AndAlso Predogled.Visible AndAlso Predogled.PictureBox1.Image IsNot Nothing)
    End Sub
End Module

' Test classes that change the program's settings or the desktop's registry values inherit this:
' it puts them back as they were after each test.
Public MustInherit Class Z_Obnovo
    Implements IDisposable
    Private Shared ReadOnly Vrednosti As String() = {"Control Panel\Desktop|Wallpaper", "Control Panel\Desktop|WallpaperStyle", "Control Panel\Desktop|TileWallpaper", "Control Panel\Desktop|Kiwi_Wallpaper_Source", "Control Panel\Colors|Background"}
    Private ReadOnly Register As New Dictionary(Of String, Object)
    Private ReadOnly Shranjeno As New Dictionary(Of String, Object)

    Public Sub New()
        For Each v As String In Vrednosti
            Register(v) = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\" & v.Split("|"c)(0), v.Split("|"c)(1), Nothing)
        Next
        Na_UI(Sub()
                  ' The settings' one-time upgrade at the program's first start (MAIN load) would drop
                  ' what a test sets before it opens the window: taken as done, as after that start.
                  Nastavitve.Kiwi_Upgrade_Settings = False
                  For Each p As Configuration.SettingsProperty In Nastavitve.Properties
                      Shranjeno(p.Name) = Nastavitve(p.Name)
                  Next
              End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each v As String In Vrednosti
            Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(v.Split("|"c)(0))
                If Register(v) Is Nothing Then k.DeleteValue(v.Split("|"c)(1), False) Else k.SetValue(v.Split("|"c)(1), Register(v))
            End Using
        Next
        Na_UI(Sub()
                  For Each Ime As String In Shranjeno.Keys
                      Nastavitve(Ime) = Shranjeno(Ime)
                  Next
                  Nastavitve.Save()
              End Sub)
    End Sub
End Class
