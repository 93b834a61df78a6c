''' <summary>
''' Global variables of the program, and the functions that check, start and stop the update
''' services and run programs through Windows' command-line programs (sc, net).
''' </summary>
Module GlobaleVariablen

    'Registry-Schlüssel unter HKLM
    Public strWU As String = "SOFTWARE\Policies\Microsoft\Windows"
    Public strWUZweig As String = "WindowsUpdate"
    Public strDelSID As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\WindowsUpdate"
    Public strDelSusClientId As String = "SusClientId"

    'WSUS-Adressen und Gruppe, in cmdStart gesetzt
    Public strWSUS As String
    Public strReportWSUS As String
    Public strWSUSGroup As String

    'Windows-Verzeichnis (%windir%) und Windows Update Log
    Public strWindowsDirectory As String = Environment.GetEnvironmentVariable("windir")
    Public strWindowsUpdatelog As String = "WindowsUpdate.log"

    ''' <summary>
    ''' Starts the program or opens the file the shell's way, without waiting.
    ''' </summary>
    Public Sub Ausfuehren(ByVal strProgramm As String, ByVal strParameter As String)
        Try
            Process.Start(strProgramm, strParameter)
        Catch ex As Exception
            MsgBox(strProgramm & " " & strParameter & " konnte nicht ausgeführt werden." & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' True when the service is installed (sc query exits 0).
    ''' </summary>
    Public Function CheckDienst(ByVal strDienst As String) As Boolean
        If Befehl("sc", "query " & strDienst) = 0 Then Return True
        MsgBox("Der Dienst " & strDienst & " ist nicht vorhanden.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Return False
    End Function

    ''' <summary>
    ''' Stops the service, whether or not it ran, and starts it again. True when it started.
    ''' </summary>
    Public Function RestartService(ByVal strDienst As String) As Boolean
        Befehl("net", "stop " & strDienst)
        Return Befehl("net", "start " & strDienst) = 0
    End Function

    ''' <summary>
    ''' True when the service was stopped.
    ''' </summary>
    Public Function ServiceStop(ByVal strDienst As String) As Boolean
        If Befehl("net", "stop " & strDienst) = 0 Then Return True
        MsgBox("Der Dienst " & strDienst & " konnte nicht beendet werden.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Return False
    End Function

    'Befehl versteckt ausführen, auf das Ende warten und den Exit-Code zurückgeben
    Private Function Befehl(ByVal strProgramm As String, ByVal strParameter As String) As Integer
        Dim Info As New ProcessStartInfo(strProgramm, strParameter)
        Info.UseShellExecute = False
        Info.CreateNoWindow = True
        Info.WindowStyle = ProcessWindowStyle.Hidden
        Using Prozess As Process = Process.Start(Info)
            Prozess.WaitForExit()
            Return Prozess.ExitCode
        End Using
    End Function

End Module
