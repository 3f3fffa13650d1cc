Option Strict Off
Option Explicit On

''' <summary>
''' Lage, Größe und Fensterzustand des Hauptfensters zwischen zwei Programmstarts (Abschnitt
''' ALLGEMEIN der Settings.xml): GetFormStart beim Aufbau von frmHaupt, SetFormStart beim Schließen.
''' </summary>
Module modFormStart

    Public Sub GetFormStart()
        If aktfrmHaupt Is Nothing Then Exit Sub
        Dim objAllgemein As ALLGEMEIN = SettingsLaden().ALLGEMEIN
        ' A width or height of 0 means no window position was ever saved, so the form keeps its
        ' designer start position.
        If objAllgemein Is Nothing OrElse objAllgemein.FormWidth <= 0 OrElse objAllgemein.FormHeight <= 0 Then Exit Sub

        Dim rctForm As New Rectangle(objAllgemein.FormLeft, objAllgemein.FormTop, objAllgemein.FormWidth, objAllgemein.FormHeight)
        'nur übernehmen, wenn das Fenster auf einem vorhandenen Bildschirm liegt
        Dim bolSichtbar As Boolean = False
        ' A window saved on a second monitor that is no longer attached intersects no working
        ' area, so it is not restored off-screen.
        For Each scr As Screen In Screen.AllScreens
            If scr.WorkingArea.IntersectsWith(rctForm) Then bolSichtbar = True
        Next
        If Not bolSichtbar Then Exit Sub

        ' Manual is required, otherwise the form's start position overrides Bounds when the form
        ' is shown.
        aktfrmHaupt.StartPosition = FormStartPosition.Manual
        aktfrmHaupt.Bounds = rctForm
        If objAllgemein.FormWindowState = FormWindowState.Maximized Then
            aktfrmHaupt.WindowState = FormWindowState.Maximized
        Else
            aktfrmHaupt.WindowState = FormWindowState.Normal
        End If
    End Sub

    Public Sub SetFormStart()
        If aktfrmHaupt Is Nothing Then Exit Sub
        ' The settings are loaded whole so that the other sections are written back unchanged.
        Dim objSettings As Settings = SettingsLaden()
        Dim rctForm As Rectangle
        ' When the window is maximized or minimized, RestoreBounds holds the normal size and
        ' position, so a later restore returns to that size.
        If aktfrmHaupt.WindowState = FormWindowState.Normal Then
            rctForm = aktfrmHaupt.Bounds
        Else
            rctForm = aktfrmHaupt.RestoreBounds
        End If
        objSettings.ALLGEMEIN.FormLeft = rctForm.Left
        objSettings.ALLGEMEIN.FormTop = rctForm.Top
        objSettings.ALLGEMEIN.FormWidth = rctForm.Width
        objSettings.ALLGEMEIN.FormHeight = rctForm.Height
        'minimiert wird als normal gespeichert
        If aktfrmHaupt.WindowState = FormWindowState.Maximized Then
            objSettings.ALLGEMEIN.FormWindowState = FormWindowState.Maximized
        Else
            objSettings.ALLGEMEIN.FormWindowState = FormWindowState.Normal
        End If
        SettingsSpeichern(objSettings)
    End Sub

End Module
