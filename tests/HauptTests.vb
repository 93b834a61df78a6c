''' <summary>
''' Drives the form Haupt as the program builds it, with the stand-ins of stubs/ for Windows'
''' programs (on PATH, %windir% a fresh copy of stubs/Windows) and a registry of the tests' own.
''' </summary>
Public Class HauptTests
    Implements IDisposable

    ''' <summary>
    ''' Windir is read once per test instance, and the log, the services folder and
    ''' SoftwareDistribution are all built from it, so the form's strWindowsDirectory, also taken
    ''' from %windir%, points at the same files.
    ''' </summary>
    Private ReadOnly Windir As String = Environment.GetEnvironmentVariable("windir")
    Private ReadOnly Log As String = Path.Combine(Windir, "WindowsUpdate.log")
    ''' <summary>
    ''' xUnit creates a new class instance for each Fact, so each test gets its own fresh Haupt and
    ''' a fresh Meldung of Nothing.
    ''' </summary>
    Private ReadOnly Form As New Haupt()
    Private Meldung As String

    ''' <summary>
    ''' Before each test, both services are set to RUNNING, the log is removed and the policy branch
    ''' is deleted (False means a missing branch is no error). Only then is the form shown, so its
    ''' controls exist and its focus is set.
    ''' </summary>
    Public Sub New()
        Dienst("bits", "RUNNING")
        Dienst("wuauserv", "RUNNING")
        File.Delete(Log)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate", False)
        Form.Show()
    End Sub

    ''' <summary>
    ''' Only the form is disposed; service files, log and registry values that a test leaves behind
    ''' are reset by the next constructor.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the state word plus LF into %windir%\services\&lt;Name&gt;; Zustand trims on reading,
    ''' so "RUNNING" &amp; vbLf compares equal to "RUNNING".
    ''' </summary>
    Private Sub Dienst(ByVal Name As String, ByVal Zustand As String)
        File.WriteAllText(Path.Combine(Windir, "services", Name), Zustand & vbLf)
    End Sub

    Private Function Zustand(ByVal Name As String) As String
        Return File.ReadAllText(Path.Combine(Windir, "services", Name)).Trim()
    End Function

    ''' <summary>
    ''' Find with True also searches nested containers such as tab pages; index (0) throws when no
    ''' control has that name.
    ''' </summary>
    Private Function Feld(ByVal Name As String) As Control
        Return Form.Controls.Find(Name, True)(0)
    End Function

    ' Clicks the button, on its tab as a person would; a message box that the click opens is closed
    ' and its text (Mono's MessageBoxForm keeps it in msgbox_text) kept in Meldung.
    Private Sub Klick(ByVal Name As String)
        Dim Knopf As Button = CType(Feld(Name), Button)
        If TypeOf Knopf.Parent Is TabPage Then CType(Feld("TabControl1"), TabControl).SelectedTab = CType(Knopf.Parent, TabPage)
        ' A WinForms timer ticks on the UI thread, and it can fire while PerformClick is still
        ' blocked in MsgBox because the box runs its own message loop; the 200 ms interval gives
        ' the box time to open.
        Dim Uhr As New Timer With {.Interval = 200}
        AddHandler Uhr.Tick, Sub()
                                 For Each Offen As Form In Application.OpenForms
                                     If Offen IsNot Form Then
                                         ' Only the first form other than Haupt is read and closed
                                         ' per tick; if no box opens, Meldung stays Nothing.
                                         Meldung = CStr(Offen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Offen))
                                         Offen.Close()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        Uhr.Start()
        Knopf.PerformClick()
        ' Disposing the timer ends its ticks, so it cannot close a box opened by a later click.
        Uhr.Dispose()
    End Sub

    ' The lines of WindowsUpdate.log, once it has the count asked for (the programs are not waited for).
    Private Function LogZeilen(ByVal Anzahl As Integer) As String()
        ' Polls up to 100 times, 100 ms apart, for about 10 seconds, and returns whatever was read
        ' when time runs out. With Anzahl 0 the first pass exits at once, returning {} when there
        ' is no log.
        Dim Zeilen As String() = {}
        For Versuch As Integer = 1 To 100
            If File.Exists(Log) Then Zeilen = File.ReadAllLines(Log)
            If Zeilen.Length >= Anzahl Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return Zeilen
    End Function

    Private Function Wert(ByVal Schluessel As String, ByVal Name As String) As Object
        ' Schluessel is appended to the branch path, so "" reads the branch itself and "\AU" its
        ' AU subkey; Nothing comes back for a missing value or key.
        Return Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate" & Schluessel, Name, Nothing)
    End Function

    <Fact>
    Public Sub StartZeigtTitelUndFokus()
        Assert.Contains(" Version ", Form.Text)
        Assert.Same(Feld("txtWSUSName"), Form.ActiveControl)
    End Sub

    <Fact>
    Public Sub StartTraegtWsusEinUndStartetDiensteNeu()
        ' wuauserv starts out STOPPED, so the RUNNING check afterwards shows that cmdStart started
        ' it.
        Dienst("wuauserv", "STOPPED")
        Feld("txtWSUSName").Text = "wsus01"
        Feld("cboPort1").Text = "8531"
        Feld("txtWSUSGruppe").Text = "Clients"
        Klick("cmdStart")
        ' The same values are expected both in the branch and in its AU subkey.
        For Each Schluessel As String In {"", "\AU"}
            Assert.Equal("https://wsus01:8531", Wert(Schluessel, "WUServer"))
            Assert.Equal("https://wsus01:8531", Wert(Schluessel, "WUStatusServer"))
            ' A DWORD comes back from GetValue as a boxed Integer, so it compares equal to the
            ' literal 1.
            Assert.Equal(1, Wert(Schluessel, "UseWUServer"))
            Assert.Equal("Clients", Wert(Schluessel, "TargetGroup"))
            Assert.Equal(1, Wert(Schluessel, "TargetGroupEnabled"))
        Next
        Assert.Equal("RUNNING", Zustand("wuauserv"))
        Assert.Equal("RUNNING", Zustand("bits"))
        ' The three wuauclt calls are not awaited, so LogZeilen(3) waits until three lines exist.
        Dim Zeilen As String() = LogZeilen(3)
        Assert.Equal(3, Zeilen.Length)
        Assert.Contains(Zeilen, Function(z) z.EndsWith("wuauclt /registerauthentication /detectnow"))
        Assert.Contains(Zeilen, Function(z) z.EndsWith("wuauclt /detectnow"))
        Assert.Contains(Zeilen, Function(z) z.EndsWith("wuauclt /reportnow"))
        Assert.Contains(Environment.MachineName, Feld("txtStatus").Text)
        Assert.Null(Meldung)
    End Sub

    <Fact>
    Public Sub StartMitHttpOhneGruppeUndMitReportServer()
        Feld("txtWSUSName").Text = "wsus01"
        Feld("cboPort1").Text = "80"
        Feld("txtReportWSUS").Text = "report01"
        Feld("cboPort2").Text = "443"
        Klick("cmdStart")
        For Each Schluessel As String In {"", "\AU"}
            Assert.Equal("http://wsus01:80", Wert(Schluessel, "WUServer"))
            Assert.Equal("https://report01:443", Wert(Schluessel, "WUStatusServer"))
            Assert.Equal(0, Wert(Schluessel, "TargetGroupEnabled"))
            ' An empty group must yield TargetGroupEnabled 0 and no TargetGroup value; the
            ' constructor's branch delete ensures no earlier TargetGroup is left.
            Assert.Null(Wert(Schluessel, "TargetGroup"))
        Next
    End Sub

    <Fact>
    Public Sub StartOhneServerOderDienstSchreibtNichts()
        ' An empty server name fails first; the second click, with the bits file gone, fails on
        ' the BITS check instead. Neither click may write the registry or the log.
        Klick("cmdStart")
        Assert.Contains("keinen WSUS-Server", Meldung)
        Feld("txtWSUSName").Text = "wsus01"
        File.Delete(Path.Combine(Windir, "services", "bits"))
        Klick("cmdStart")
        Assert.Contains("BITS", Meldung)
        Assert.Null(Wert("", "WUServer"))
        Assert.Empty(LogZeilen(0))
    End Sub

    <Fact>
    Public Sub SidLoeschenEntferntNurSusClientId()
        Const Schluessel As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate"
        ' A second value whose name starts with SusClientId checks that only the exact value is
        ' deleted.
        Registry.SetValue(Schluessel, "SusClientId", "1234")
        Registry.SetValue(Schluessel, "SusClientIdValidation", "5678")
        Klick("cmdSIDDelete")
        Assert.Null(Registry.GetValue(Schluessel, "SusClientId", Nothing))
        Assert.Equal("5678", Registry.GetValue(Schluessel, "SusClientIdValidation", Nothing))
        Assert.Contains("SusClientId gelöscht", Feld("txtStatus").Text)
        ' By now the value is already gone, so the second delete raises the error box.
        Klick("cmdSIDDelete")
        Assert.Contains("SusClientId in HKLM", Meldung)
    End Sub

    <Fact>
    Public Sub WsusEintraegeLoeschenEntferntDenZweig()
        ' SetValue creates both WindowsUpdate and AU, so the delete must remove a whole tree while
        ' keeping the parent Windows key.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate\AU", "UseWUServer", 1)
        Klick("cmdWSUSDelete")
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate"))
        Assert.NotNull(Registry.LocalMachine.OpenSubKey("SOFTWARE\Policies\Microsoft\Windows"))
        Assert.Contains("erfolgreich gelöscht", Feld("txtStatus").Text)
        ' With the branch already gone, DeleteSubKeyTree throws and the error box appears.
        Klick("cmdWSUSDelete")
        Assert.Contains("konnte nicht gelöscht werden", Meldung)
    End Sub

    <Fact>
    Public Sub DetectnowUndReportnow()
        Klick("cmdwuauclt1")
        Dim Zeilen As String() = LogZeilen(2)
        Assert.Contains(Zeilen, Function(z) z.EndsWith("wuauclt /detectnow"))
        Assert.Contains(Zeilen, Function(z) z.EndsWith("wuauclt /reportnow"))
        Assert.Contains("ausgeführt", Feld("txtStatus").Text)
    End Sub

    <Fact>
    Public Sub WindowsUpdateLogOeffnen()
        ' The constructor deleted the log, so opening it fails and the expected message names the
        ' file.
        Klick("cmdOpenWULog")
        Assert.Contains("WindowsUpdate.log", Meldung)
    End Sub

    <Fact>
    Public Sub SoftwareDistributionLeeren()
        Directory.CreateDirectory(Path.Combine(Windir, "SoftwareDistribution", "Download"))
        Klick("cmdWULeeren")
        Assert.False(Directory.Exists(Path.Combine(Windir, "SoftwareDistribution")))
        Assert.Equal("RUNNING", Zustand("wuauserv"))
        Assert.Equal("RUNNING", Zustand("bits"))
        Assert.Contains("wieder gestartet", Feld("txtStatus").Text)
    End Sub

    <Fact>
    Public Sub SoftwareDistributionBleibtWennEinDienstNichtStoppt()
        Directory.CreateDirectory(Path.Combine(Windir, "SoftwareDistribution", "Download"))
        ' bits is already STOPPED, so stopping it fails; wuauserv ending up STOPPED shows that it
        ' is stopped before bits, and that nothing is deleted or restarted after the failure.
        Dienst("bits", "STOPPED")
        Klick("cmdWULeeren")
        Assert.True(Directory.Exists(Path.Combine(Windir, "SoftwareDistribution", "Download")))
        Assert.Equal("STOPPED", Zustand("wuauserv"))
        Assert.Contains("BITS", Meldung)
    End Sub

    <Fact>
    Public Sub WindowsUpdateAufrufen()
        Klick("cmdWU")
        Assert.Contains(LogZeilen(1), Function(z) z.EndsWith("wuapp.exe"))
    End Sub

    <Fact>
    Public Sub VersteckterKnopfStopptWindowsUpdate()
        Dim Knopf As Button = CType(Feld("Button1"), Button)
        ' OnClick is protected, so reflection calls it to raise Click on this button directly
        ' instead of going through PerformClick.
        Knopf.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Knopf, {EventArgs.Empty})
        Assert.Equal("STOPPED", Zustand("wuauserv"))
        Assert.Equal("RUNNING", Zustand("bits"))
    End Sub

    <Fact>
    Public Sub BeendenSchliesstDasFenster()
        Klick("cmdEnde")
        Assert.False(Form.Visible)
    End Sub

End Class
