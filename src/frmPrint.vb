Option Explicit On
Option Strict Off

Imports C1.C1Report

''' <summary>
''' Preview of a report made by modPrint, one page at a time, with printing and saving as PDF as
''' the caller allows (aktBOLDruckenErlaubt, aktBOLSpeichernErlaubt). The caller shows the form
''' first and hands it the report afterwards through aktC1Report.
''' </summary>
Public Class frmPrint

    ''' <summary>
    ''' Set both flags before assigning aktC1Report, because MakeVorschau reads them only once to
    ''' enable the buttons; the click handlers check them again.
    ''' </summary>
    Public aktBOLSpeichernErlaubt As Boolean = False
    Public aktBOLDruckenErlaubt As Boolean = False

    ''' <summary>
    ''' The form owns the report once it is assigned and disposes of it in FormClosed.
    ''' </summary>
    Private aktReport As C1Report
    ''' <summary>
    ''' Zero-based index of the page shown; intSeiten stays 0 while there is no report.
    ''' </summary>
    Private intSeite As Integer
    Private intSeiten As Integer
    ' 0 fits the whole page into the window, otherwise the scale (1 = one pixel per 1/100 inch).
    Private sngZoom As Single = 0
    ' Preview pages are drawn at this resolution and scaled to the zoom.
    Private Const intVorschauDpi As Integer = 150

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Icon = My.Resources.FSVPBIcon
        ' This raises SelectedIndexChanged, which sets sngZoom to 0 and calls SetZoom; SetZoom
        ' returns at once because no report is assigned yet.
        cboZoom.SelectedIndex = 0

    End Sub

#Region "Report"

    Public Property aktC1Report As C1Report
        Get
            Return aktReport
        End Get
        Set(ByVal value As C1Report)
            aktReport = value
            ' Assigning a report lays it out and shows page 1 at once; assigning Nothing shows
            ' "Seite 0 von 0" and disables both buttons.
            MakeVorschau()
        End Set
    End Property

    ''' <summary>Lays the report out and shows its first page.</summary>
    Private Sub MakeVorschau()
        Me.Cursor = Cursors.WaitCursor
        intSeite = 0
        intSeiten = 0
        If aktReport IsNot Nothing Then
            aktReport.Render()
            ' PageCount is read only after Render has laid the report out.
            intSeiten = aktReport.PageCount
        End If
        butDrucken.Enabled = aktBOLDruckenErlaubt AndAlso intSeiten > 0
        butSpeichern.Enabled = aktBOLSpeichernErlaubt AndAlso intSeiten > 0
        ShowSeite()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ShowSeite()
        ' The old image is disposed only after the new one is set, so the PictureBox never holds a
        ' disposed image.
        Dim imgAlt As Image = picSeite.Image
        If intSeiten > 0 Then
            picSeite.Image = aktReport.RenderPage(intSeite, intVorschauDpi)
            lblSeite.Text = "Seite " & (intSeite + 1) & " von " & intSeiten
        Else
            picSeite.Image = Nothing
            lblSeite.Text = "Seite 0 von 0"
        End If
        If imgAlt IsNot Nothing Then imgAlt.Dispose()
        butSeiteZurueck.Enabled = intSeite > 0
        ' With one page, intSeiten - 1 is 0 and both buttons are disabled; with no pages it is -1.
        butSeiteVor.Enabled = intSeite < intSeiten - 1
        ' Every page change reapplies the zoom, which also centres the new page.
        SetZoom()
    End Sub

    ''' <summary>Sizes the page to the zoom and centres it where it is smaller than the window.</summary>
    Private Sub SetZoom()
        If aktReport Is Nothing Then Return
        Dim szPage As Size = aktReport.PageSize
        Dim sngFaktor As Single = sngZoom
        If sngFaktor = 0 Then
            ' The 20 leaves a 10-pixel margin on each side. For example, a 600 x 800 client area
            ' and an 850 x 1100 page give Min(580/850, 780/1100) = 0.682, so the page is drawn 580
            ' x 750.
            sngFaktor = Math.Min((pnlVorschau.ClientSize.Width - 20) / szPage.Width, (pnlVorschau.ClientSize.Height - 20) / szPage.Height)
            ' A client area of 20 pixels or less gives a factor of 0 or less; the page then keeps
            ' its last size.
            If sngFaktor <= 0 Then Return
        End If
        ' Scrolling back to the origin first makes the Location set below relative to the
        ' unscrolled panel.
        pnlVorschau.AutoScrollPosition = New Point(0, 0)
        picSeite.Size = New Size(CInt(szPage.Width * sngFaktor), CInt(szPage.Height * sngFaktor))
        ' In the example above, (600 - 580) \ 2 = 10 across. A page larger than the window goes to
        ' 10 instead of a negative offset.
        picSeite.Location = New Point(Math.Max(10, (pnlVorschau.ClientSize.Width - picSeite.Width) \ 2), Math.Max(10, (pnlVorschau.ClientSize.Height - picSeite.Height) \ 2))
    End Sub

#End Region

#Region "Form Events"

    Private Sub butSeiteZurueck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSeiteZurueck.Click
        If intSeite > 0 Then
            intSeite -= 1
            ShowSeite()
        End If
    End Sub

    Private Sub butSeiteVor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSeiteVor.Click
        If intSeite < intSeiten - 1 Then
            intSeite += 1
            ShowSeite()
        End If
    End Sub

    Private Sub frmPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.PageDown
                ' The keys go through the click handlers, so the same page bounds apply.
                butSeiteVor_Click(sender, e)
            Case Keys.PageUp
                butSeiteZurueck_Click(sender, e)
        End Select
    End Sub

    Private Sub cboZoom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZoom.SelectedIndexChanged
        Select Case cboZoom.SelectedIndex
            ' The cases follow the order of the entries in cboZoom; a new entry needs a case here.
            Case 0 : sngZoom = 0
            Case 1 : sngZoom = 0.5F
            Case 2 : sngZoom = 0.75F
            Case 3 : sngZoom = 1.0F
            Case 4 : sngZoom = 1.5F
            Case 5 : sngZoom = 2.0F
        End Select
        SetZoom()
    End Sub

    Private Sub pnlVorschau_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlVorschau.Resize
        SetZoom()
    End Sub

    Private Sub butDrucken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDrucken.Click
        If aktReport Is Nothing OrElse Not aktBOLDruckenErlaubt Then Return
        Try
            Using dlgDrucken As New PrintDialog
                ' The printer chosen in the dialog is stored on the report's document, which Print
                ' then uses.
                dlgDrucken.Document = aktReport.Document
                dlgDrucken.UseEXDialog = True
                If dlgDrucken.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Me.Cursor = Cursors.WaitCursor
                    aktReport.Document.Print()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Der Bericht konnte nicht gedruckt werden." & vbNewLine & vbNewLine & ex.Message, "Drucken", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' This runs after the Try, so the wait cursor is also reset after a failed print.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butSpeichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSpeichern.Click
        If aktReport Is Nothing OrElse Not aktBOLSpeichernErlaubt Then Return
        Using saveFile As New SaveFileDialog
            saveFile.Filter = "PDF Dateien (*.pdf)|*.pdf|Alle Dateien (*.*)|*.*"
            saveFile.FilterIndex = 1
            saveFile.RestoreDirectory = True
            If saveFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Errors are reported to the user and do not close the preview.
                    aktReport.RenderToFile(saveFile.FileName)
                Catch ex As Exception
                    MessageBox.Show("Die Datei konnte nicht erstellt werden." & vbNewLine & vbNewLine & ex.Message, "Speichern", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
                Me.Cursor = Cursors.Default
            End If
        End Using
    End Sub

    Private Sub butBeenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBeenden.Click
        Me.Close()
    End Sub

    ''' <summary>The caller disables the main window while the preview is open.</summary>
    Private Sub frmPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If aktfrmHaupt IsNot Nothing Then aktfrmHaupt.Enabled = True
        ' The page image and the report are disposed here, so a closed form cannot be shown again,
        ' and the caller must not use the report afterwards.
        If picSeite.Image IsNot Nothing Then picSeite.Image.Dispose()
        picSeite.Image = Nothing
        If aktReport IsNot Nothing Then aktReport.Dispose()
    End Sub

#End Region

End Class
