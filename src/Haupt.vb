''' <summary>
''' Points the Windows Update client at a WSUS server and offers repair actions from one form. The
''' start button builds server URLs from the name and port fields and checks the BITS and Windows
''' Update services. It then writes the policy values through RegistryLesenSchreiben, first into the
''' WindowsUpdate key and then into its AU subkey, restarts both services and runs wuauclt to detect
''' and report. Other buttons delete the WSUS registry branch or a client ID value, rerun detection,
''' open the update log or wuapp, or empty SoftwareDistribution while the services are stopped.
''' Progress goes to txtStatus, where Status and Application.DoEvents keep the form repainting
''' during blocking steps. Registry paths and directory names come from shared strings such as
''' strWU, strDelSID and strWindowsDirectory, which this class only reads.
''' </summary>
Public Class Haupt

#Region "Windows Events"

    Private Sub Haupt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Application.ProductName & " " & Application.CompanyName & " Version " & LSet$(Application.ProductVersion, 3)


        'Tooltip erstellen 
        TTSUSEintraege_loeschen.SetToolTip(Me.cmdWSUSDelete, "WSUS-Registry-Einträge HKLM\" & strWU & "\" & strWUZweig & " löschen.")
        ' The tooltips are built from the same shared strings the delete handlers use, so the text
        ' names exactly the key or value that gets removed.
        TTSIDDelete.SetToolTip(Me.cmdSIDDelete, "In HKLM\" & strDelSID & " " & strDelSusClientId & " löschen.")
        TTWUDetectnow.SetToolTip(Me.cmdwuauclt1, ("Den Befehl wuauclt /detectnow gefolgt von wuauclt /reportnow ausführen."))
        TTWULogopen.SetToolTip(Me.cmdOpenWULog, ("Öffnet WindowsUpdate.log im Windows-Verzeichnis."))
        TTWULeeren.SetToolTip(Me.cmdWULeeren, ("%windir%\SoftwareDistribution leeren. Achtung! Löscht den Windows Update Verlauf!"))
        TTWU.SetToolTip(Me.cmdWU, ("Öffnet den Windows Update Dialog aus der Systemsteuerung."))

        'Tooltip erstellen 
        TTStart.SetToolTip(Me.cmdStart, "WSUS in die Registry eintragen, Dienst Windows Update neu starten, wuauclt /detctnow gefolgt von wuauclt /reportnow ausführen.")
        TTEnde.SetToolTip(Me.cmdEnde, "Programm beenden!")

        ' Focus starts in the server name field because the start button refuses to run without
        ' it.
        txtWSUSName.Select()

    End Sub
#End Region

#Region "Buttons"

#Region "Startseite"


    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Try

            'Variablen setzen 
            If txtWSUSName.Text = "" Then
                ' An empty server name ends the click before any service check or registry write.
                MsgBox("Sie haben keinen WSUS-Server eingegeben!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Nothing)
                txtWSUSName.Select()
                Exit Sub
            End If
            ' The group may be empty; it is passed unchanged to both registry writes.
            strWSUSGroup = txtWSUSGruppe.Text


            'Dienste überprüfen 
            If CheckDienst("BITS") = False Then
                ' If either service fails the check, the click ends with nothing written to the
                ' registry.
                Exit Sub
            End If

            If CheckDienst("WUAUSERV") = False Then
                Exit Sub
            End If

            'WSUS-Uri erzeugen
            If cboPort1.Text = "443" Or cboPort1.Text = "8531" Then
                strWSUS = "https://" & txtWSUSName.Text & ":" & cboPort1.Text
            Else
                strWSUS = "http://" & txtWSUSName.Text & ":" & cboPort1.Text
            End If
            ' Without a separate reporting server, reports go to the same URL as updates;
            ' otherwise the second name and port follow the same https rule.
            If txtReportWSUS.Text = "" Then
                strReportWSUS = strWSUS
            ElseIf cboPort2.Text = "443" Or cboPort2.Text = "8531" Then
                strReportWSUS = "https://" & txtReportWSUS.Text & ":" & cboPort2.Text
            Else
                strReportWSUS = "http://" & txtReportWSUS.Text & ":" & cboPort2.Text
            End If

            'Status-Textbox leeren 
            txtStatus.Text = ""

            'Schreibversuch in die Registry starten 
            Dim ReadReg As New RegistryLesenSchreiben
            txtStatus.Text = "Windows Update bzw. WSUS-Werte werden in die Registry geschrieben."
            ' DoEvents lets the status text paint before the registry write blocks the UI thread.
            Application.DoEvents()

            ' The WindowsUpdate key is written first and the AU subkey second, with the same
            ' values. A failure at either one stops before the services restart, but if the AU
            ' write fails the first key has already been written.
            If ReadReg.RegistrySchreiben("SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate", strWSUS, strWSUSGroup) = False Then
                txtStatus.Text = ""
                txtStatus.Text = "Fehler beim Schreiben der WindowsUpdate-Schlüssel und Werte in die Registry."
                Exit Sub
            Else
                Application.DoEvents()
            End If

            If ReadReg.RegistrySchreiben("SOFTWARE\Policies\Microsoft\Windows\WindowsUpdate\AU", strWSUS, strWSUSGroup) = False Then
                txtStatus.Text = ""
                txtStatus.Text = "Fehler beim Schreiben der AU-Schlüssel und Werte in die Registry."
                Exit Sub
            Else
                Application.DoEvents()
            End If

            txtStatus.Text = ""
            txtStatus.Text = "Windows Update bzw. WSUS-Werte wurden erfolgreich in die Registry geschrieben."


            'Windows Update Dienste neu starten
            If RestartService("WUAUSERV") = False Then
                ' A failed restart only shows a message and the flow continues, so BITS is still
                ' restarted and wuauclt still runs.
                MsgBox("Der Dienst Windows Update konnte nicht neu gestartet werden.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Else
                txtStatus.Text = ""
                txtStatus.Text = "Der Dienst Windows Update wurde erfolgreich neu gestartet."
            End If

            If RestartService("BITS") = False Then
                MsgBox("Der Dienst Intelligenter Hintergrundübertragungsdienst konnte nicht neu gestartet werden.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Else
                txtStatus.Text = ""
                txtStatus.Text = "Der Dienst Intelligenter Hintergrundübertragungsdienst wurde erfolgreich neu gestartet."
            End If

            'Ausführen Modul für Funktion "wuauclt /detectnow" gefolgt von wuauclt /reportnow start 
            txtStatus.Text = ""
            txtStatus.Text = "Es wird wuauclt /registerauthentication /detectnow gefolgt von /detectnow und /reportnow ausgeführt."

            ' The three wuauclt calls run in this order, registration first; whether each waits
            ' for the previous one depends on Ausfuehren.
            Ausfuehren("wuauclt", " /registerauthentication /detectnow")
            Ausfuehren("wuauclt", " /detectnow")
            Ausfuehren("wuauclt", " /reportnow")

            txtStatus.Text = ""
            ' The message names the local computer through Environment.MachineName.
            txtStatus.Text = "In wenigen Minuten muß der Rechner " & System.Environment.MachineName & " in der WSUS-Konsole erscheinen. Aktualisieren Sie die Ansicht der WSUS-Konsole regelmässig."

        Catch ex As Exception
            ' Any exception in the sequence lands here and shows its source and message; steps
            ' already completed are not undone.
            MsgBox(ex.Source & " " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
        ' The cursor is reset after both a normal finish and a caught error, but not after the
        ' early Exit Sub paths.
        Me.Cursor = Cursors.Default
    End Sub

#End Region

    Private Sub cmdEnde_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnde.Click
        ' Application.Exit closes all open forms and ends the message loop.
        Application.Exit()
    End Sub

    Private Sub cmdWSUSDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWSUSDelete.Click
        'Modul aufrufen WSUS-Registry-Einträge löschen 

        If RegistryLesenSchreiben.RegistryLoeschenHKLMSubKeyTree(strWU, strWUZweig) = True Then
            ' The success text appears only on True; on False this handler reports nothing itself.
            Status("Die Registry-Einträge HKLM\" & strWU & "\" & strWUZweig & " wurden erfolgreich gelöscht.")
        End If



    End Sub

    Private Sub cmdSIDDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSIDDelete.Click

        'Modul aufrufen WSUS SID von der Maschine löschen 

        If RegistryLesenSchreiben.RegistryloeschenHKLMValue(strDelSID, strDelSusClientId) = True Then
            ' As with the branch delete, only a True result changes the status.
            Status("In HKLM\" & strDelSID & " wurde " & strDelSusClientId & " gelöscht.")
        End If

    End Sub

    Public Sub Status(ByVal strStatus As String)
        Try
            ' An empty string leaves the previous text in place, but DoEvents still runs so the
            ' form repaints.
            If strStatus <> "" Then txtStatus.Text = strStatus
            Application.DoEvents()
        Catch exErr As Exception
            MsgBox(exErr.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler beim schreiben des Status!")
        End Try
    End Sub


    Private Sub cmdwuauclt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwuauclt1.Click
        Try


            'Ausführen Modul für Funktion "wuauclt /detectnow" gefolgt von wuauclt /reportnow start 
            Ausfuehren("wuauclt", " /detectnow")
            ' Repeats the detect and report pair from the start button without the
            ' registerauthentication call made there.
            Ausfuehren("wuauclt", " /reportnow")
            txtStatus.Text = ""
            txtStatus.Text = "wuauclt /detectnow und wuauclt /reportnow ausgeführt"

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub cmdOpenWULog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenWULog.Click
        'Windows Update Log öffnen 
        If strWindowsDirectory <> "" And strWindowsUpdatelog <> "" Then
            ' Both shared strings must be non-empty, or the click does nothing; the log path goes
            ' to Ausfuehren with no arguments.
            Ausfuehren(strWindowsDirectory & "\" & strWindowsUpdatelog, "")
        End If
    End Sub

    Private Sub cmdWULeeren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWULeeren.Click
        'Das Verzeichnis %windir%\SoftwareDistribution leeren 
        Try
            ' Windows Update is stopped first and BITS second, and the folder is deleted only when
            ' both report stopped, so neither service holds files in it during removal.
            If ServiceStop("WUAUSERV") = True Then
                Status("Der Dienst Windows Update wurde beendet.")
                If ServiceStop("BITS") = True Then
                    Status("Der Dienst Intelligenter Hintergrundübertragungsdienst wurde beendet.")
                    'Verzeichnis löschen 
                    If My.Computer.FileSystem.DirectoryExists(strWindowsDirectory & "\SoftwareDistribution") Then
                        ' DeleteAllContents removes the folder itself together with everything in
                        ' it; a missing folder is skipped, but both services are still restarted.
                        My.Computer.FileSystem.DeleteDirectory(strWindowsDirectory & "\SoftwareDistribution", FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Status("Das Verzeichnis " & strWindowsDirectory & "\SoftwareDistribution erfolgreich gelöscht.")
                    End If
                    'Dienste starten 
                    If RestartService("WUAUSERV") = True Then
                        Status("Der Dienst Windows Update wurde wieder gestartet.")
                    End If
                    If RestartService("BITS") = True Then
                        Status("Der Dienst Intelligenter Hintergrundübertragungsdienst wurde wieder gestartet.")
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try


    End Sub

    Private Sub cmdWU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWU.Click
        ' The wuapp.exe path is built from strWindowsDirectory rather than a fixed drive letter.
        Try
            'wuapp.exe im Verzeichnis C:\Windows\System32 starten 
            Ausfuehren(strWindowsDirectory & "\System32\wuapp.exe", "")
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Stops only Windows Update; the result is discarded and nothing here restarts the
            ' service.
            ServiceStop("WUAUSERV")
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

#End Region

End Class
