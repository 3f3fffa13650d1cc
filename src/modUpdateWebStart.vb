Imports System.Data.OleDb
Module modUpdateWebStart

   ''' <summary>
   ''' Returns False only when the test connection fails or a cancellation arrives before the
   ''' licence check; every later outcome, including a rejected licence, returns True. bolNeueDaten
   ''' becomes True only when the server update wrote data.
   ''' </summary>
   Public Function UpdateWebStart(ByRef frmAktLokalWebUpdate As frmLokalWebUpdate, ByRef bgwCopyThread As System.ComponentModel.BackgroundWorker, ByRef bolNeueDaten As Boolean) As Boolean

      UpdateWebStart = False

      Dim objConTest As OleDbConnection
      Try
         'Testverbindung
         'Wenn keine Verbindung, dann Abbruch---------------------------------------------------------------------
         objConTest = New OleDbConnection(strConnectionRead)
         objConTest.Open()
      Catch ex As Exception
         MsgBox(ex.Message)
         frmAktLokalWebUpdate.bolCopyFehler = True
         Exit Function
      End Try

      ' The flag is reset only after the test connection succeeds. When the connection fails, the
      ' caller's value stays unchanged.
      bolNeueDaten = False
      'Dispose der Verbindung
      objConTest.Close()
      objConTest.Dispose()

      'Eigene MachineID wird ermittelt
      strSYSMachineID = GetMachineID()

      ' Cancellation before the licence check ends the run with the return value still False.
      If bgwCopyThread.CancellationPending Then
         Exit Function
      End If

      'Es wird geprüft, ob die eigene MachineID in zugelassener Netzwerkkarte enthalten ist
      '=============================================================================================
      Dim bolLizenzGueltig As Boolean
      bolLizenzGueltig = False

      Dim objAppLizenzDetail As AppLizenzDetail
      objAppLizenzDetail = GetAppLizenzGesamtDetail(strSYSAppKunde, strSYSAppOrt, strSYSAppLizenzkey, strSYSAppRegistrierkey, strSYSAppFreischaltkey)

      ' An empty strMeldung means the licence lookup succeeded. Otherwise the message is logged
      ' verbatim and nothing is fetched.
      If objAppLizenzDetail.strMeldung = "" Then
         If objAppLizenzDetail.bolGueltig = True Then
            ' Only licence types 1 to 4 with application number 3 reach the server query. All
            ' other combinations log "Lizenzart ungültig".
            If objAppLizenzDetail.intLizenzart = 1 Or objAppLizenzDetail.intLizenzart = 2 Or objAppLizenzDetail.intLizenzart = 3 Or objAppLizenzDetail.intLizenzart = 4 Then
               If objAppLizenzDetail.intApplicationnummer = 3 Then
                  ' strSYSMachineID must be a numeric string within Long range, because CLng
                  ' converts it here for the comparison with the licence's bound machine number.
                  If objAppLizenzDetail.intHDNrGesamt = CLng(strSYSMachineID) Then
                     ' New log lines are placed in front of the existing text, so the newest entry
                     ' is on top. For example, after "A" and then "B", the log reads "B", then a
                     ' blank line, then "A".
                     frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Update der Einzelbezugs-Lizenz: " & strSYSAppLizenzkey & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                     ' The percentage is always 0. The window takes the text and bar values from
                     ' the form fields set just before this call.
                     bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                     System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads aktualisiert

                     Dim objGetDaten As Aktivierung
                     objGetDaten = GetWebdatenPruefbuch(frmAktLokalWebUpdate, bgwCopyThread, strSYSMachineID, strSYSAppKunde, strSYSAppOrt, strSYSAppLizenzkey, strSYSAppRegistrierkey, strSYSAppFreischaltkey)
                     If objGetDaten.bolNeueDaten Then bolNeueDaten = True
                     frmAktLokalWebUpdate.strCopyTxtLogText = vbNewLine & Now & " Ende Update der Einzelbezugs-Lizenz: " & strSYSAppLizenzkey & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                     bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                     System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
                  Else
                     frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Rechner nicht mit Lizenz konform" & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                     bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                     System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
                  End If
               Else
                  frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Lizenzart ungültig" & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                  bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                  System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
               End If
            Else
               frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Lizenzart ungültig" & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
               bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
               System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
            End If
         Else
            frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Lizenzart ungültig" & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
            System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
         End If
      Else
         frmAktLokalWebUpdate.strCopyTxtLogText = Now & " " & objAppLizenzDetail.strMeldung & vbNewLine & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
         bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
         System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
      End If

      ' A failed licence check still returns True, because it is reported only through the log
      ' text.
      UpdateWebStart = True

   End Function

   ''' <summary>
   ''' Aktivierung is a structure, so every Exit Function path returns bolNeueDaten = False. This
   ''' includes the error, cancellation and version paths. Only the branch that writes updates sets
   ''' it to True.
   ''' </summary>
   Private Function GetWebdatenPruefbuch(ByRef frmAktLokalWebUpdate As frmLokalWebUpdate, ByRef bgwCopyThread As System.ComponentModel.BackgroundWorker, ByVal strLocalMachineID As String, ByVal strLocalName As String, ByVal strLocalOrt As String, ByVal strLocalLizenzkey As String, ByVal strLocalRegistrierkey As String, ByVal strLocalFreischaltkey As String) As Aktivierung

      '----------------------------------------------------------------------------------------------
      'Nun wird die Serverabfrage durchgeführt
      '===============================================================================================
      Dim objServerObjekt As QuadeRex
      Dim strUpdateID As String = ""
      Dim strMeldung As String = ""
      frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Updateabfrage wird gestartet" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
      Dim strKunde As String = ""
      Dim strName As String = strLocalName
      Dim strOrt As String = strLocalOrt
      Dim strLicenseKey As String = strLocalLizenzkey
      Dim strRegistrierkey As String = strLocalRegistrierkey
      Dim strFreischaltKey As String = strLocalFreischaltkey
      Dim strMachineID As String = strLocalMachineID

      Try
         frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Verbindung mit dem RENBEDOR Server wird aufgenommen" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
         frmAktLokalWebUpdate.strCopyPgbGesamtText = "Verbindung mit dem RENBEDOR Server wird aufgenommen"
         ' The overall progress bar runs through fixed stages. 1 is connect, 2 is fetch, 3 is
         ' compare, 4 is write, and 5 is any end state. On every end state the detail bar is reset
         ' to an empty text and 0.
         frmAktLokalWebUpdate.intCopyPgbGesamtValue = 1
         bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
         System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt

         'Hier wird die Verbindung aufgenommen
         objServerObjekt = New QuadeRex

         'Clientinfo werden ermittelt========================================================================
         Dim objDataSetClient As New System.Data.DataSet
         ' The ClientInfo table has two string columns, Name and Inhalt. It is filled by
         ' MakeOperatingSystemInformation and sent with UpdateStart, and is disposed as soon as
         ' the call returns.
         objDataSetClient.Tables.Add("ClientInfo")
         objDataSetClient.Tables.Item("ClientInfo").Columns.Add("Name", System.Type.GetType("System.String"))
         objDataSetClient.Tables.Item("ClientInfo").Columns.Add("Inhalt", System.Type.GetType("System.String"))
         MakeOperatingSystemInformation(objDataSetClient.Tables.Item("ClientInfo"))
         Dim objTran As UpdateWebServStart
         objTran = objServerObjekt.UpdateStart(strName, strOrt, strMachineID, strLicenseKey, strRegistrierkey, strFreischaltKey, objDataSetClient)
         ' strUpdateID ties every later UpdateEnde call to this server session. If UpdateStart
         ' throws, it stays empty and the error path reports with "".
         strUpdateID = objTran.strIntern
         objDataSetClient.Dispose()

         Dim dblCheckVersion As Double
         dblCheckVersion = objServerObjekt.CheckSoftware(3)
         ' A version of 0 or less skips the comparison, so the update continues. Only a strictly
         ' higher server version than dblSoftwareVersion stops it.
         If dblCheckVersion > 0 Then
            If dblCheckVersion > dblSoftwareVersion Then
               strMeldung = Now & " Es wird eine neue Softwareversion benötigt!" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
               frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
               frmAktLokalWebUpdate.strCopyPgbGesamtText = "Es wird eine neue Softwareversion benötigt!"
               frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
               frmAktLokalWebUpdate.strCopyPgbDetailText = ""
               frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
               ' Every end path reports one status to UpdateEnde, encrypted with
               ' strClientInfoEncrypt. The statuses are "JA" after writing, "LEER" for no updates,
               ' "NEIN" for server messages, version or errors, and "ABBRUCH" on cancellation.
               objServerObjekt.UpdateEnde(strUpdateID, strClientInfoEncrypt("NEIN"), strClientInfoEncrypt(strMeldung))
               bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
               System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
               objServerObjekt.Dispose()
               Exit Function
            End If
         End If

         ' Cancellation paths send only the ABBRUCH status. They leave the progress bars and log
         ' untouched and do not call ReportProgress.
         If bgwCopyThread.CancellationPending Then 'Prüfung auf Abbruch
            strMeldung = Now & " Abbruch" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("ABBRUCH"), modCryptString.strClientInfoEncrypt(strMeldung))
            Exit Function
         End If

         'Mit dieser WebMethode wird geprüft, ob die Lizenz freigeschaltet wurde und benötigte Parameter abgefragt
         'CheckLizenzDetail
         Dim objCheckAppLizenz As CheckAppLizenzDetail
         objCheckAppLizenz = objServerObjekt.CheckAppLizenz(strName, strOrt, strMachineID, strLicenseKey, strRegistrierkey, strFreischaltKey)
         ' A non-empty server message means the licence was not approved on the server. The
         ' message is logged between blank lines, and the fetch is skipped.
         If objCheckAppLizenz.strMeldung <> "" Then
            ' strMeldung holds the full log including the new line, so UpdateEnde receives the
            ' whole log text and not just the last message.
            strMeldung = Now & " Serverabfrage wurde mit der Meldung" & vbNewLine & vbNewLine & objCheckAppLizenz.strMeldung & vbNewLine & vbNewLine & "beendet!" & _
                         vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
            frmAktLokalWebUpdate.strCopyPgbGesamtText = "Serverabfrage wurde mit einer Meldung beendet (siehe Details)!"
            frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
            frmAktLokalWebUpdate.strCopyPgbDetailText = ""
            frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
            objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("NEIN"), modCryptString.strClientInfoEncrypt(strMeldung))
            bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
            System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
         Else
            'Daten des Servers werden ermittelt
            frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Serverabfrage wird gestartet" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Updates werden abgeholt" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            frmAktLokalWebUpdate.strCopyPgbGesamtText = "Daten werden abgeholt"
            frmAktLokalWebUpdate.intCopyPgbGesamtValue = 2
            bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
            System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
            Dim objServerDaten As UpdateWebDetail
            ' strKunde is always empty here, and the same cut-off date from CheckAppLizenz is
            ' passed for both date arguments.
            objServerDaten = objServerObjekt.UpdateServerDaten(strKunde, objCheckAppLizenz.datStichdatum, objCheckAppLizenz.datStichdatum, strName, strOrt, strMachineID, strLicenseKey, strRegistrierkey, strFreischaltKey)
            If bgwCopyThread.CancellationPending Then 'Prüfung auf Abbruch
               strMeldung = Now & " Abbruch" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
               objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("ABBRUCH"), modCryptString.strClientInfoEncrypt(strMeldung))
               Exit Function
            End If
            bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
            System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt

            ' As with the licence check, a server message ends the run without touching the local
            ' database.
            If objServerDaten.strMeldung <> "" Then
               strMeldung = Now & " Serverabfrage wurde mit der Meldung" & vbNewLine & vbNewLine & objServerDaten.strMeldung & vbNewLine & _
                            vbNewLine & "beendet!" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
               frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
               frmAktLokalWebUpdate.strCopyPgbGesamtText = "Serverabfrage wurde mit einer Meldung beendet (siehe Details)!"
               frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
               frmAktLokalWebUpdate.strCopyPgbDetailText = ""
               frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
               objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("NEIN"), modCryptString.strClientInfoEncrypt(strMeldung))
               bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
               System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
            Else
               'Variablendeklaration
               Dim dsServerDaten As System.Data.DataSet = objServerDaten.dsServerDaten

               frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Lokaler Datenabgleich wurde gestartet" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
               frmAktLokalWebUpdate.strCopyPgbGesamtText = "Daten werden abgeglichen"
               frmAktLokalWebUpdate.intCopyPgbGesamtValue = 3
               bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
               System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt

               'Daten werden mit lokaler Datenbank abgeglichen
               Dim dsDatensatzNummern As New System.Data.DataSet
               Dim strUpdateFallsNummerVorhanden As String
               ' The comparison must run before WriteUpdatePruefbuchServerClient, which receives
               ' dsDatensatzNummern. Only the exact string "YES" counts as updates found; any
               ' other result takes the no-update branch.
               strUpdateFallsNummerVorhanden = MakePruefbuchServerClientAbgleich(dsDatensatzNummern, dsServerDaten)
               If strUpdateFallsNummerVorhanden = "YES" Then
                  frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Es sind Updates verfügbar" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                  frmAktLokalWebUpdate.strCopyTxtLogText = Now & " Updates werden geschrieben" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                  frmAktLokalWebUpdate.strCopyPgbGesamtText = "Daten werden geschrieben, Download von Dateien wird durchgeführt"
                  frmAktLokalWebUpdate.intCopyPgbGesamtValue = 4
                  bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                  System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt

                  'Schreiben der Daten────────────────────────────────────────────────────────────────────────────────────────────
                  WriteUpdatePruefbuchServerClient(dsDatensatzNummern, frmAktLokalWebUpdate, bgwCopyThread)
                  frmAktLokalWebUpdate.strCopyTxtLogText = frmAktLokalWebUpdate.strCopyTxtLogText
                  bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                  System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
                  GetWebdatenPruefbuch.bolNeueDaten = True

                  strMeldung = Now & " Updatevorgang beendet" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                  frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
                  frmAktLokalWebUpdate.strCopyPgbGesamtText = "Updatevorgang beendet"
                  frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
                  frmAktLokalWebUpdate.strCopyPgbDetailText = ""
                  frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
                  objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("JA"), modCryptString.strClientInfoEncrypt(strMeldung))
                  bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                  System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
               Else
                  strMeldung = Now & " Es wurden keine Updates gefunden" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
                  frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
                  frmAktLokalWebUpdate.strCopyPgbGesamtText = "Updatevorgang beendet"
                  frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
                  frmAktLokalWebUpdate.strCopyPgbDetailText = ""
                  frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
                  objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("LEER"), modCryptString.strClientInfoEncrypt(strMeldung))
                  bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
                  System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
                  GetWebdatenPruefbuch.bolNeueDaten = False
               End If
               ' The comparison DataSet is disposed only on the normal path, after either the
               ' write or the no-update branch has used it.
               dsDatensatzNummern.Dispose()

            End If
         End If

         ' A cancellation that arrives during the comparison or the write is reported after the
         ' end status. UpdateEnde is then called a second time, with ABBRUCH.
         If bgwCopyThread.CancellationPending Then 'Prüfung auf Abbruch
            strMeldung = Now & " Abbruch" & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
            objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("ABBRUCH"), modCryptString.strClientInfoEncrypt(strMeldung))
            Exit Function
         End If

      Catch ex As Exception
         strMeldung = Now & " Fehler  " & ex.Message & vbNewLine & frmAktLokalWebUpdate.strCopyTxtLogText
         frmAktLokalWebUpdate.strCopyTxtLogText = strMeldung
         frmAktLokalWebUpdate.strCopyPgbGesamtText = "Es ist ein Fehler aufgetreten"
         frmAktLokalWebUpdate.intCopyPgbGesamtValue = 5
         frmAktLokalWebUpdate.strCopyPgbDetailText = ""
         frmAktLokalWebUpdate.intCopyPgbDetailValue = 0
         Try
            objServerObjekt.UpdateEnde(strUpdateID, modCryptString.strClientInfoEncrypt("NEIN"), modCryptString.strClientInfoEncrypt(strMeldung))
         Catch

         End Try
         ' bolCopyFehler is set only for exceptions. A rejected licence or a server message ends
         ' without it.
         frmAktLokalWebUpdate.bolCopyFehler = True
         bgwCopyThread.ReportProgress(0) 'Ausgabe in das Textfeld der Form
         System.Windows.Forms.Application.DoEvents() 'Ansonsten wird die Form erst nach Beendigung des Threads akt
         Exit Function
      Finally
         ' The Finally block still runs when a branch leaves through Exit Function, so the web
         ' service object is disposed on every path.
         objServerObjekt.Dispose()
      End Try

   End Function

   ''' <summary>
   ''' Carries the result of the web update back to UpdateWebStart.
   ''' </summary>
   Private Structure Aktivierung
      Public bolNeueDaten As Boolean
      Public strMeldung As String
   End Structure

End Module
