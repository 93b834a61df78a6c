''' <summary>
''' Writes the WSUS policy values into HKLM and deletes them again.
''' </summary>
Public Class RegistryLesenSchreiben

    ''' <summary>
    ''' Creates or opens HKLM\strSchluessel and writes the server, the report server (strReportWSUS)
    ''' and the target group into it. False on any error.
    ''' </summary>
    Public Function RegistrySchreiben(ByVal strSchluessel As String, ByVal strServer As String, ByVal strGruppe As String) As Boolean
        Try
            Using Schluessel As RegistryKey = Registry.LocalMachine.CreateSubKey(strSchluessel)
                Schluessel.SetValue("WUServer", strServer, RegistryValueKind.String)
                Schluessel.SetValue("WUStatusServer", strReportWSUS, RegistryValueKind.String)
                Schluessel.SetValue("UseWUServer", 1, RegistryValueKind.DWord)
                If strGruppe <> "" Then
                    Schluessel.SetValue("TargetGroup", strGruppe, RegistryValueKind.String)
                    Schluessel.SetValue("TargetGroupEnabled", 1, RegistryValueKind.DWord)
                Else
                    Schluessel.SetValue("TargetGroupEnabled", 0, RegistryValueKind.DWord)
                End If
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes HKLM\strSchluessel\strUnterschluessel with all its subkeys.
    ''' </summary>
    Public Shared Function RegistryLoeschenHKLMSubKeyTree(ByVal strSchluessel As String, ByVal strUnterschluessel As String) As Boolean
        Try
            Registry.LocalMachine.DeleteSubKeyTree(strSchluessel & "\" & strUnterschluessel)
            Return True
        Catch ex As Exception
            MsgBox("HKLM\" & strSchluessel & "\" & strUnterschluessel & " konnte nicht gelöscht werden." & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the value strWert in HKLM\strSchluessel.
    ''' </summary>
    Public Shared Function RegistryloeschenHKLMValue(ByVal strSchluessel As String, ByVal strWert As String) As Boolean
        Try
            Using Schluessel As RegistryKey = Registry.LocalMachine.OpenSubKey(strSchluessel, True)
                Schluessel.DeleteValue(strWert)
            End Using
            Return True
        Catch ex As Exception
            MsgBox(strWert & " in HKLM\" & strSchluessel & " konnte nicht gelöscht werden." & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return False
        End Try
    End Function

End Class
