<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLizenzAssistent
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Me.tabSeite01 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.butTab1ManuelleAktivierung = New Infragistics.Win.Misc.UltraButton()
        Me.butTab1Abbruch = New Infragistics.Win.Misc.UltraButton()
        Me.lblTab1Lizenzschluessel = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab1Lizenzkey = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butTab1Proxy = New Infragistics.Win.Misc.UltraButton()
        Me.butTab1Weiter = New Infragistics.Win.Misc.UltraButton()
        Me.tabSeite02 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.butTab2Abbruch = New Infragistics.Win.Misc.UltraButton()
        Me.butAppClipboardLizenz = New Infragistics.Win.Misc.UltraButton()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab2IDMachine = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butTab2ManuelleAktivierung = New Infragistics.Win.Misc.UltraButton()
        Me.butTab2AktivierungErstellen = New Infragistics.Win.Misc.UltraButton()
        Me.lblTab2Freischaltung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab2Freischaltung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblTab2Registrierung = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab2Registrierung = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblTab2Lizenzkey = New Infragistics.Win.Misc.UltraLabel()
        Me.lblTab2Ort = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab2Ort = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtTab2Name = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblTab2Kundenname = New Infragistics.Win.Misc.UltraLabel()
        Me.txtTab2Lizenzkey = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.butTab2Aktivieren = New Infragistics.Win.Misc.UltraButton()
        Me.tabGesamt = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabSeite01.SuspendLayout()
        CType(Me.txtTab1Lizenzkey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSeite02.SuspendLayout()
        CType(Me.txtTab2IDMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTab2Freischaltung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTab2Registrierung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTab2Ort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTab2Name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTab2Lizenzkey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGesamt.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabSeite01
        '
        Me.tabSeite01.Controls.Add(Me.butTab1ManuelleAktivierung)
        Me.tabSeite01.Controls.Add(Me.butTab1Abbruch)
        Me.tabSeite01.Controls.Add(Me.lblTab1Lizenzschluessel)
        Me.tabSeite01.Controls.Add(Me.txtTab1Lizenzkey)
        Me.tabSeite01.Controls.Add(Me.butTab1Proxy)
        Me.tabSeite01.Controls.Add(Me.butTab1Weiter)
        Me.tabSeite01.Location = New System.Drawing.Point(-10000, -10000)
        Me.tabSeite01.Name = "tabSeite01"
        Me.tabSeite01.Size = New System.Drawing.Size(598, 308)
        '
        'butTab1ManuelleAktivierung
        '
        Appearance1.Image = My.Resources.picHotline32
        Appearance1.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance1.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance1.TextHAlignAsString = "Left"
        Appearance1.TextVAlignAsString = "Middle"
        Me.butTab1ManuelleAktivierung.Appearance = Appearance1
        Me.butTab1ManuelleAktivierung.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1ManuelleAktivierung.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1ManuelleAktivierung.ImageSize = New System.Drawing.Size(24, 24)
        Me.butTab1ManuelleAktivierung.Location = New System.Drawing.Point(381, 205)
        Me.butTab1ManuelleAktivierung.Name = "butTab1ManuelleAktivierung"
        Me.butTab1ManuelleAktivierung.ShowFocusRect = False
        Me.butTab1ManuelleAktivierung.Size = New System.Drawing.Size(131, 40)
        Me.butTab1ManuelleAktivierung.TabIndex = 380
        Me.butTab1ManuelleAktivierung.Text = "Manuelle Aktivierung"
        '
        'butTab1Abbruch
        '
        Appearance2.FontData.Name = "Verdana"
        Appearance2.Image = My.Resources.picDelete32
        Appearance2.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance2.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.butTab1Abbruch.Appearance = Appearance2
        Me.butTab1Abbruch.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Abbruch.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Abbruch.Location = New System.Drawing.Point(162, 157)
        Me.butTab1Abbruch.Name = "butTab1Abbruch"
        Me.butTab1Abbruch.ShowFocusRect = False
        Me.butTab1Abbruch.Size = New System.Drawing.Size(107, 42)
        Me.butTab1Abbruch.TabIndex = 367
        Me.butTab1Abbruch.Text = "Abbrechen"
        '
        'lblTab1Lizenzschluessel
        '
        Appearance3.TextHAlignAsString = "Left"
        Me.lblTab1Lizenzschluessel.Appearance = Appearance3
        Me.lblTab1Lizenzschluessel.AutoSize = True
        Me.lblTab1Lizenzschluessel.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab1Lizenzschluessel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab1Lizenzschluessel.Location = New System.Drawing.Point(72, 60)
        Me.lblTab1Lizenzschluessel.Name = "lblTab1Lizenzschluessel"
        Me.lblTab1Lizenzschluessel.Size = New System.Drawing.Size(84, 18)
        Me.lblTab1Lizenzschluessel.TabIndex = 365
        Me.lblTab1Lizenzschluessel.Text = "Lizenzkey:"
        '
        'txtTab1Lizenzkey
        '
        Me.txtTab1Lizenzkey.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab1Lizenzkey.Location = New System.Drawing.Point(72, 84)
        Me.txtTab1Lizenzkey.MaxLength = 35
        Me.txtTab1Lizenzkey.Name = "txtTab1Lizenzkey"
        Me.txtTab1Lizenzkey.NullText = "Bitte den Lizenzschlüssel eintragen"
        Appearance4.FontData.ItalicAsString = "True"
        Appearance4.ForeColor = System.Drawing.Color.Silver
        Me.txtTab1Lizenzkey.NullTextAppearance = Appearance4
        Me.txtTab1Lizenzkey.Size = New System.Drawing.Size(440, 29)
        Me.txtTab1Lizenzkey.TabIndex = 364
        '
        'butTab1Proxy
        '
        Appearance5.Image = My.Resources.picFirewallInternet32
        Appearance5.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance5.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance5.TextHAlignAsString = "Left"
        Appearance5.TextVAlignAsString = "Middle"
        Me.butTab1Proxy.Appearance = Appearance5
        Me.butTab1Proxy.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Proxy.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1Proxy.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Proxy.Location = New System.Drawing.Point(72, 157)
        Me.butTab1Proxy.Name = "butTab1Proxy"
        Me.butTab1Proxy.ShowFocusRect = False
        Me.butTab1Proxy.Size = New System.Drawing.Size(84, 42)
        Me.butTab1Proxy.TabIndex = 363
        Me.butTab1Proxy.Text = "Proxy"
        '
        'butTab1Weiter
        '
        Appearance6.Image = My.Resources.picArrowRight32
        Appearance6.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance6.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance6.TextHAlignAsString = "Left"
        Appearance6.TextVAlignAsString = "Middle"
        Me.butTab1Weiter.Appearance = Appearance6
        Me.butTab1Weiter.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab1Weiter.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab1Weiter.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab1Weiter.Location = New System.Drawing.Point(381, 157)
        Me.butTab1Weiter.Name = "butTab1Weiter"
        Me.butTab1Weiter.ShowFocusRect = False
        Me.butTab1Weiter.Size = New System.Drawing.Size(131, 42)
        Me.butTab1Weiter.TabIndex = 362
        Me.butTab1Weiter.Text = "Weiter"
        '
        'tabSeite02
        '
        Me.tabSeite02.Controls.Add(Me.butTab2Abbruch)
        Me.tabSeite02.Controls.Add(Me.butAppClipboardLizenz)
        Me.tabSeite02.Controls.Add(Me.UltraLabel1)
        Me.tabSeite02.Controls.Add(Me.txtTab2IDMachine)
        Me.tabSeite02.Controls.Add(Me.butTab2ManuelleAktivierung)
        Me.tabSeite02.Controls.Add(Me.butTab2AktivierungErstellen)
        Me.tabSeite02.Controls.Add(Me.lblTab2Freischaltung)
        Me.tabSeite02.Controls.Add(Me.txtTab2Freischaltung)
        Me.tabSeite02.Controls.Add(Me.lblTab2Registrierung)
        Me.tabSeite02.Controls.Add(Me.txtTab2Registrierung)
        Me.tabSeite02.Controls.Add(Me.lblTab2Lizenzkey)
        Me.tabSeite02.Controls.Add(Me.lblTab2Ort)
        Me.tabSeite02.Controls.Add(Me.txtTab2Ort)
        Me.tabSeite02.Controls.Add(Me.txtTab2Name)
        Me.tabSeite02.Controls.Add(Me.lblTab2Kundenname)
        Me.tabSeite02.Controls.Add(Me.txtTab2Lizenzkey)
        Me.tabSeite02.Controls.Add(Me.butTab2Aktivieren)
        Me.tabSeite02.Location = New System.Drawing.Point(1, 51)
        Me.tabSeite02.Name = "tabSeite02"
        Me.tabSeite02.Size = New System.Drawing.Size(598, 308)
        '
        'butTab2Abbruch
        '
        Appearance7.FontData.Name = "Verdana"
        Appearance7.Image = My.Resources.picDelete32
        Appearance7.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance7.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance7.TextHAlignAsString = "Center"
        Appearance7.TextVAlignAsString = "Middle"
        Me.butTab2Abbruch.Appearance = Appearance7
        Me.butTab2Abbruch.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab2Abbruch.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab2Abbruch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab2Abbruch.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab2Abbruch.Location = New System.Drawing.Point(443, 201)
        Me.butTab2Abbruch.Name = "butTab2Abbruch"
        Me.butTab2Abbruch.ShowFocusRect = False
        Me.butTab2Abbruch.Size = New System.Drawing.Size(144, 42)
        Me.butTab2Abbruch.TabIndex = 383
        Me.butTab2Abbruch.Text = "Abbrechen"
        '
        'butAppClipboardLizenz
        '
        Appearance8.ImageHAlign = Infragistics.Win.HAlign.Center
        Appearance8.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.butAppClipboardLizenz.Appearance = Appearance8
        Me.butAppClipboardLizenz.BackColorInternal = System.Drawing.Color.Transparent
        Me.butAppClipboardLizenz.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2003ToolbarButton
        Me.butAppClipboardLizenz.ImageSize = New System.Drawing.Size(24, 24)
        Me.butAppClipboardLizenz.Location = New System.Drawing.Point(224, 219)
        Me.butAppClipboardLizenz.Name = "butAppClipboardLizenz"
        Me.butAppClipboardLizenz.ShowFocusRect = False
        Me.butAppClipboardLizenz.Size = New System.Drawing.Size(208, 24)
        Me.butAppClipboardLizenz.TabIndex = 382
        Me.butAppClipboardLizenz.TabStop = False
        Me.butAppClipboardLizenz.Text = "Daten in die Zwischenablage kopieren"
        '
        'UltraLabel1
        '
        Appearance9.TextHAlignAsString = "Left"
        Me.UltraLabel1.Appearance = Appearance9
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.BackColorInternal = System.Drawing.Color.Transparent
        Me.UltraLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(11, 199)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(81, 15)
        Me.UltraLabel1.TabIndex = 381
        Me.UltraLabel1.Text = "Rechner ID:"
        '
        'txtTab2IDMachine
        '
        Me.txtTab2IDMachine.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2IDMachine.Location = New System.Drawing.Point(11, 220)
        Me.txtTab2IDMachine.Name = "txtTab2IDMachine"
        Appearance10.FontData.ItalicAsString = "True"
        Appearance10.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2IDMachine.NullTextAppearance = Appearance10
        Me.txtTab2IDMachine.ReadOnly = True
        Me.txtTab2IDMachine.Size = New System.Drawing.Size(152, 22)
        Me.txtTab2IDMachine.TabIndex = 380
        '
        'butTab2ManuelleAktivierung
        '
        Appearance11.Image = My.Resources.picHotline32
        Appearance11.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance11.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance11.TextHAlignAsString = "Left"
        Appearance11.TextVAlignAsString = "Middle"
        Me.butTab2ManuelleAktivierung.Appearance = Appearance11
        Me.butTab2ManuelleAktivierung.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab2ManuelleAktivierung.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab2ManuelleAktivierung.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab2ManuelleAktivierung.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab2ManuelleAktivierung.Location = New System.Drawing.Point(443, 153)
        Me.butTab2ManuelleAktivierung.Name = "butTab2ManuelleAktivierung"
        Me.butTab2ManuelleAktivierung.ShowFocusRect = False
        Me.butTab2ManuelleAktivierung.Size = New System.Drawing.Size(144, 42)
        Me.butTab2ManuelleAktivierung.TabIndex = 379
        Me.butTab2ManuelleAktivierung.Text = "Manuelle Aktivierung"
        '
        'butTab2AktivierungErstellen
        '
        Appearance12.Image = My.Resources.butAktivieren
        Appearance12.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance12.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance12.TextHAlignAsString = "Left"
        Appearance12.TextVAlignAsString = "Middle"
        Me.butTab2AktivierungErstellen.Appearance = Appearance12
        Me.butTab2AktivierungErstellen.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab2AktivierungErstellen.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab2AktivierungErstellen.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab2AktivierungErstellen.ImageSize = New System.Drawing.Size(24, 24)
        Me.butTab2AktivierungErstellen.Location = New System.Drawing.Point(443, 105)
        Me.butTab2AktivierungErstellen.Name = "butTab2AktivierungErstellen"
        Me.butTab2AktivierungErstellen.ShowFocusRect = False
        Me.butTab2AktivierungErstellen.Size = New System.Drawing.Size(144, 42)
        Me.butTab2AktivierungErstellen.TabIndex = 378
        Me.butTab2AktivierungErstellen.Text = "Aktivierung erstellen"
        '
        'lblTab2Freischaltung
        '
        Appearance13.TextHAlignAsString = "Left"
        Me.lblTab2Freischaltung.Appearance = Appearance13
        Me.lblTab2Freischaltung.AutoSize = True
        Me.lblTab2Freischaltung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab2Freischaltung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab2Freischaltung.Location = New System.Drawing.Point(11, 248)
        Me.lblTab2Freischaltung.Name = "lblTab2Freischaltung"
        Me.lblTab2Freischaltung.Size = New System.Drawing.Size(95, 15)
        Me.lblTab2Freischaltung.TabIndex = 377
        Me.lblTab2Freischaltung.Text = "Freischaltung:"
        '
        'txtTab2Freischaltung
        '
        Me.txtTab2Freischaltung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2Freischaltung.Location = New System.Drawing.Point(11, 269)
        Me.txtTab2Freischaltung.Name = "txtTab2Freischaltung"
        Appearance14.FontData.ItalicAsString = "True"
        Appearance14.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2Freischaltung.NullTextAppearance = Appearance14
        Me.txtTab2Freischaltung.ReadOnly = True
        Me.txtTab2Freischaltung.Size = New System.Drawing.Size(308, 22)
        Me.txtTab2Freischaltung.TabIndex = 376
        '
        'lblTab2Registrierung
        '
        Appearance15.TextHAlignAsString = "Left"
        Me.lblTab2Registrierung.Appearance = Appearance15
        Me.lblTab2Registrierung.AutoSize = True
        Me.lblTab2Registrierung.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab2Registrierung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab2Registrierung.Location = New System.Drawing.Point(11, 150)
        Me.lblTab2Registrierung.Name = "lblTab2Registrierung"
        Me.lblTab2Registrierung.Size = New System.Drawing.Size(83, 15)
        Me.lblTab2Registrierung.TabIndex = 375
        Me.lblTab2Registrierung.Text = "Aktivierung:"
        '
        'txtTab2Registrierung
        '
        Me.txtTab2Registrierung.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2Registrierung.Location = New System.Drawing.Point(11, 171)
        Me.txtTab2Registrierung.Name = "txtTab2Registrierung"
        Appearance16.FontData.ItalicAsString = "True"
        Appearance16.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2Registrierung.NullTextAppearance = Appearance16
        Me.txtTab2Registrierung.ReadOnly = True
        Me.txtTab2Registrierung.Size = New System.Drawing.Size(308, 22)
        Me.txtTab2Registrierung.TabIndex = 374
        '
        'lblTab2Lizenzkey
        '
        Appearance17.TextHAlignAsString = "Left"
        Me.lblTab2Lizenzkey.Appearance = Appearance17
        Me.lblTab2Lizenzkey.AutoSize = True
        Me.lblTab2Lizenzkey.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab2Lizenzkey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab2Lizenzkey.Location = New System.Drawing.Point(11, 101)
        Me.lblTab2Lizenzkey.Name = "lblTab2Lizenzkey"
        Me.lblTab2Lizenzkey.Size = New System.Drawing.Size(71, 15)
        Me.lblTab2Lizenzkey.TabIndex = 373
        Me.lblTab2Lizenzkey.Text = "Lizenzkey:"
        '
        'lblTab2Ort
        '
        Appearance18.TextHAlignAsString = "Left"
        Me.lblTab2Ort.Appearance = Appearance18
        Me.lblTab2Ort.AutoSize = True
        Me.lblTab2Ort.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab2Ort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab2Ort.Location = New System.Drawing.Point(11, 52)
        Me.lblTab2Ort.Name = "lblTab2Ort"
        Me.lblTab2Ort.Size = New System.Drawing.Size(29, 15)
        Me.lblTab2Ort.TabIndex = 372
        Me.lblTab2Ort.Text = "Ort:"
        '
        'txtTab2Ort
        '
        Me.txtTab2Ort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2Ort.Location = New System.Drawing.Point(11, 73)
        Me.txtTab2Ort.Name = "txtTab2Ort"
        Appearance19.FontData.ItalicAsString = "True"
        Appearance19.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2Ort.NullTextAppearance = Appearance19
        Me.txtTab2Ort.ReadOnly = True
        Me.txtTab2Ort.Size = New System.Drawing.Size(439, 22)
        Me.txtTab2Ort.TabIndex = 371
        '
        'txtTab2Name
        '
        Me.txtTab2Name.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2Name.Location = New System.Drawing.Point(11, 24)
        Me.txtTab2Name.Name = "txtTab2Name"
        Appearance20.FontData.ItalicAsString = "True"
        Appearance20.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2Name.NullTextAppearance = Appearance20
        Me.txtTab2Name.ReadOnly = True
        Me.txtTab2Name.Size = New System.Drawing.Size(439, 22)
        Me.txtTab2Name.TabIndex = 370
        '
        'lblTab2Kundenname
        '
        Appearance21.TextHAlignAsString = "Left"
        Me.lblTab2Kundenname.Appearance = Appearance21
        Me.lblTab2Kundenname.AutoSize = True
        Me.lblTab2Kundenname.BackColorInternal = System.Drawing.Color.Transparent
        Me.lblTab2Kundenname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTab2Kundenname.Location = New System.Drawing.Point(11, 3)
        Me.lblTab2Kundenname.Name = "lblTab2Kundenname"
        Me.lblTab2Kundenname.Size = New System.Drawing.Size(92, 15)
        Me.lblTab2Kundenname.TabIndex = 369
        Me.lblTab2Kundenname.Text = "Kundenname:"
        '
        'txtTab2Lizenzkey
        '
        Me.txtTab2Lizenzkey.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTab2Lizenzkey.Location = New System.Drawing.Point(11, 122)
        Me.txtTab2Lizenzkey.Name = "txtTab2Lizenzkey"
        Appearance22.FontData.ItalicAsString = "True"
        Appearance22.ForeColor = System.Drawing.Color.Silver
        Me.txtTab2Lizenzkey.NullTextAppearance = Appearance22
        Me.txtTab2Lizenzkey.ReadOnly = True
        Me.txtTab2Lizenzkey.Size = New System.Drawing.Size(308, 22)
        Me.txtTab2Lizenzkey.TabIndex = 368
        '
        'butTab2Aktivieren
        '
        Appearance23.Image = My.Resources.picProtectOkInternet32
        Appearance23.ImageHAlign = Infragistics.Win.HAlign.Right
        Appearance23.ImageVAlign = Infragistics.Win.VAlign.Middle
        Appearance23.TextHAlignAsString = "Center"
        Appearance23.TextVAlignAsString = "Middle"
        Me.butTab2Aktivieren.Appearance = Appearance23
        Me.butTab2Aktivieren.BackColorInternal = System.Drawing.Color.Transparent
        Me.butTab2Aktivieren.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Office2007RibbonButton
        Me.butTab2Aktivieren.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butTab2Aktivieren.ImageSize = New System.Drawing.Size(32, 32)
        Me.butTab2Aktivieren.Location = New System.Drawing.Point(443, 249)
        Me.butTab2Aktivieren.Name = "butTab2Aktivieren"
        Me.butTab2Aktivieren.ShowFocusRect = False
        Me.butTab2Aktivieren.Size = New System.Drawing.Size(144, 42)
        Me.butTab2Aktivieren.TabIndex = 366
        Me.butTab2Aktivieren.Text = "Aktivieren"
        '
        'tabGesamt
        '
        Appearance24.BackColor = System.Drawing.Color.Transparent
        Appearance24.BackColor2 = System.Drawing.Color.Transparent
        Appearance24.BorderColor = System.Drawing.Color.Transparent
        Appearance24.BorderColor2 = System.Drawing.Color.Transparent
        Appearance24.BorderColor3DBase = System.Drawing.Color.Transparent
        Appearance24.FontData.BoldAsString = "True"
        Appearance24.FontData.Name = "Verdana"
        Appearance24.FontData.SizeInPoints = 10.0!
        Appearance24.ImageHAlign = Infragistics.Win.HAlign.Left
        Appearance24.ImageVAlign = Infragistics.Win.VAlign.Middle
        Me.tabGesamt.Appearance = Appearance24
        Me.tabGesamt.Controls.Add(Me.tabSeite01)
        Me.tabGesamt.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabGesamt.Controls.Add(Me.tabSeite02)
        Me.tabGesamt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabGesamt.ImageSize = New System.Drawing.Size(32, 32)
        Me.tabGesamt.Location = New System.Drawing.Point(0, 100)
        Me.tabGesamt.Name = "tabGesamt"
        Me.tabGesamt.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabGesamt.ShowTabListButton = Infragistics.Win.DefaultableBoolean.[False]
        Me.tabGesamt.ShowToolTips = False
        Me.tabGesamt.Size = New System.Drawing.Size(600, 360)
        Me.tabGesamt.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Flat
        Me.tabGesamt.TabCloseButtonVisibility = Infragistics.Win.UltraWinTabs.TabCloseButtonVisibility.Never
        Me.tabGesamt.TabIndex = 344
        Me.tabGesamt.TabPageMargins.Left = 0
        UltraTab1.Key = "Lizenzkey"
        UltraTab1.TabPage = Me.tabSeite01
        UltraTab1.Text = "Lizenzkey Eingabe"
        UltraTab2.Key = "Aktivierung"
        UltraTab2.TabPage = Me.tabSeite02
        UltraTab2.Text = "Lizenz"
        Me.tabGesamt.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.tabGesamt.TabSize = New System.Drawing.Size(0, 50)
        Me.tabGesamt.TabsPerRow = 2
        Me.tabGesamt.ViewStyle = Infragistics.Win.UltraWinTabControl.ViewStyle.Office2007
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(598, 308)
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(600, 100)
        Me.Panel1.TabIndex = 349
        '
        'frmLizenzAssistent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Background_600_460
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.tabGesamt)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmLizenzAssistent"
        Me.Text = "RENBEDOR Prüfbuch - Lizenz Aktivierung"
        Me.tabSeite01.ResumeLayout(False)
        Me.tabSeite01.PerformLayout()
        CType(Me.txtTab1Lizenzkey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSeite02.ResumeLayout(False)
        Me.tabSeite02.PerformLayout()
        CType(Me.txtTab2IDMachine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTab2Freischaltung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTab2Registrierung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTab2Ort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTab2Name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTab2Lizenzkey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabGesamt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGesamt.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabGesamt As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabSeite01 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabSeite02 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents butTab1Proxy As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butTab1Weiter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblTab1Lizenzschluessel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab1Lizenzkey As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblTab2Kundenname As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab2Lizenzkey As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butTab2Aktivieren As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtTab2Ort As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblTab2Lizenzkey As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblTab2Ort As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents butTab1Abbruch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTab2Freischaltung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab2Freischaltung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblTab2Registrierung As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab2Registrierung As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butTab2ManuelleAktivierung As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butTab2AktivierungErstellen As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtTab2IDMachine As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents butTab1ManuelleAktivierung As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butAppClipboardLizenz As Infragistics.Win.Misc.UltraButton
    Friend WithEvents butTab2Abbruch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtTab2Name As Infragistics.Win.UltraWinEditors.UltraTextEditor
End Class
