<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProjektAssistent
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents butWeiter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblTab1Lizenzschluessel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtONLVDatenPfad As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butTab1Abbruch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butONLVDatenSuchen As Infragistics.Win.Misc.UltraButton
    Private WithEvents cmbIDPruefbuch As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblIDPruefbuch As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab1Meldung As Infragistics.Win.UltraWinEditors.UltraTextEditor

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.txtTab1Meldung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butONLVDatenSuchen = New Infragistics.Win.Misc.UltraButton()
        Me.butTab1Abbruch = New Infragistics.Win.Misc.UltraButton()
        Me.lblTab1Lizenzschluessel = New Infragistics.Win.Misc.UltraLabel()
        Me.txtONLVDatenPfad = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butWeiter = New Infragistics.Win.Misc.UltraButton()
        Me.cmbIDPruefbuch = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblIDPruefbuch = New Infragistics.Win.Misc.UltraLabel()
        CType(Me.txtTab1Meldung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtONLVDatenPfad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDPruefbuch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTab1Meldung
        '
        Me.txtTab1Meldung.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab1Meldung.Location = New System.Drawing.Point(25, 101)
        Me.txtTab1Meldung.MaxLength = 35
        Me.txtTab1Meldung.Multiline = True
        Me.txtTab1Meldung.Name = "txtTab1Meldung"
        Me.txtTab1Meldung.ReadOnly = True
        Me.txtTab1Meldung.Scrollbars = System.Windows.Forms.ScrollBars.Both
        Me.txtTab1Meldung.Size = New System.Drawing.Size(800, 189)
        Me.txtTab1Meldung.TabIndex = 4
        '
        'butONLVDatenSuchen
        '
        Appearance1.Image = My.Resources.Resources.picZoom16
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butONLVDatenSuchen.Appearance = Appearance1
        Me.butONLVDatenSuchen.BackColorInternal = System.Drawing.Color.Transparent
        Me.butONLVDatenSuchen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butONLVDatenSuchen.Location = New System.Drawing.Point(800, 336)
        Me.butONLVDatenSuchen.Name = "butONLVDatenSuchen"
        Me.butONLVDatenSuchen.ShowFocusRect = False
        Me.butONLVDatenSuchen.Size = New System.Drawing.Size(25, 25)
        Me.butONLVDatenSuchen.TabIndex = 2
        Me.butONLVDatenSuchen.TabStop = False
        '
        'butTab1Abbruch
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.Image = My.Resources.Resources.picDelete32
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butTab1Abbruch.Appearance = Appearance2
        Me.butTab1Abbruch.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Abbruch.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Abbruch.Location = New System.Drawing.Point(25, 512)
        Me.butTab1Abbruch.Name = "butTab1Abbruch"
        Me.butTab1Abbruch.ShowFocusRect = False
        Me.butTab1Abbruch.Size = New System.Drawing.Size(107, 42)
        Me.butTab1Abbruch.TabIndex = 10
        Me.butTab1Abbruch.Text = "Abbrechen"
        '
        'lblTab1Lizenzschluessel
        '
        Appearance3.TextHAlignAsString = "Left"
        Me.lblTab1Lizenzschluessel.Appearance = Appearance3
        Me.lblTab1Lizenzschluessel.AutoSize = True
        Me.lblTab1Lizenzschluessel.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab1Lizenzschluessel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab1Lizenzschluessel.Location = New System.Drawing.Point(25, 312)
        Me.lblTab1Lizenzschluessel.Name = "lblTab1Lizenzschluessel"
        Me.lblTab1Lizenzschluessel.Size = New System.Drawing.Size(159, 18)
        Me.lblTab1Lizenzschluessel.TabIndex = 365
        Me.lblTab1Lizenzschluessel.Text = "ONLV Dateiauswahl:"
        '
        'txtONLVDatenPfad
        '
        Me.txtONLVDatenPfad.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtONLVDatenPfad.Location = New System.Drawing.Point(25, 336)
        Me.txtONLVDatenPfad.MaxLength = 35
        Me.txtONLVDatenPfad.Name = "txtONLVDatenPfad"
        Me.txtONLVDatenPfad.NullText = "Bitte eine ONLV Projekt Datei auswählen."
        Appearance4.FontData.ItalicAsString = "True"
        Appearance4.ForeColor = System.Drawing.Color.DarkRed
        Me.txtONLVDatenPfad.NullTextAppearance = Appearance4
        Me.txtONLVDatenPfad.ReadOnly = True
        Me.txtONLVDatenPfad.Size = New System.Drawing.Size(769, 25)
        Me.txtONLVDatenPfad.TabIndex = 1
        '
        'butWeiter
        '
        Appearance5.Image = My.Resources.Resources.picArrowRight32
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.butWeiter.Appearance = Appearance5
        Me.butWeiter.BackColorInternal = System.Drawing.Color.Transparent
        Me.butWeiter.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butWeiter.ImageSize = New System.Drawing.Size(32, 32)
        Me.butWeiter.Location = New System.Drawing.Point(694, 512)
        Me.butWeiter.Name = "butWeiter"
        Me.butWeiter.ShowFocusRect = False
        Me.butWeiter.Size = New System.Drawing.Size(131, 42)
        Me.butWeiter.TabIndex = 11
        Me.butWeiter.Text = "Weiter"
        Me.butWeiter.Visible = False
        '
        'cmbIDPruefbuch
        '
        Me.cmbIDPruefbuch.AutoCompleteMode = Infragistics.Win.AutoCompleteMode.SuggestAppend
        Me.cmbIDPruefbuch.AutoSize = False
        Me.cmbIDPruefbuch.AutoSuggestFilterMode = Infragistics.Win.AutoSuggestFilterMode.Contains
        Me.cmbIDPruefbuch.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDPruefbuch.LimitToList = True
        Me.cmbIDPruefbuch.Location = New System.Drawing.Point(25, 391)
        Me.cmbIDPruefbuch.Name = "cmbIDPruefbuch"
        Me.cmbIDPruefbuch.NullText = "Bitte wählen Sie eine Prüfbuchversion aus."
        Appearance6.FontData.ItalicAsString = "True"
        Appearance6.ForeColor = System.Drawing.Color.DarkRed
        Me.cmbIDPruefbuch.NullTextAppearance = Appearance6
        Me.cmbIDPruefbuch.Size = New System.Drawing.Size(800, 21)
        Me.cmbIDPruefbuch.TabIndex = 3
        Me.cmbIDPruefbuch.Visible = False
        '
        'lblIDPruefbuch
        '
        Appearance7.TextHAlignAsString = "Left"
        Me.lblIDPruefbuch.Appearance = Appearance7
        Me.lblIDPruefbuch.AutoSize = True
        Me.lblIDPruefbuch.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblIDPruefbuch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDPruefbuch.Location = New System.Drawing.Point(25, 367)
        Me.lblIDPruefbuch.Name = "lblIDPruefbuch"
        Me.lblIDPruefbuch.Size = New System.Drawing.Size(187, 18)
        Me.lblIDPruefbuch.TabIndex = 384
        Me.lblIDPruefbuch.Text = "Version des Prüfbuches:"
        Me.lblIDPruefbuch.Visible = False
        '
        'frmProjektAssistent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.Background_850_580
        Me.ClientSize = New System.Drawing.Size(850, 580)
        Me.Controls.Add(Me.lblIDPruefbuch)
        Me.Controls.Add(Me.cmbIDPruefbuch)
        Me.Controls.Add(Me.txtTab1Meldung)
        Me.Controls.Add(Me.butONLVDatenSuchen)
        Me.Controls.Add(Me.lblTab1Lizenzschluessel)
        Me.Controls.Add(Me.butTab1Abbruch)
        Me.Controls.Add(Me.butWeiter)
        Me.Controls.Add(Me.txtONLVDatenPfad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmProjektAssistent"
        Me.Text = "RENBEDOR Projekt Assistent"
        CType(Me.txtTab1Meldung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtONLVDatenPfad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDPruefbuch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
