<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelKeineAnzeige As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGemein As System.Windows.Forms.Button
    Friend WithEvents btnTrivial As System.Windows.Forms.Button
    Friend WithEvents btnLeicht As System.Windows.Forms.Button
    Friend WithEvents btnSchwer As System.Windows.Forms.Button
    Public WithEvents radGemein As System.Windows.Forms.RadioButton
    Public WithEvents radSeparat As System.Windows.Forms.RadioButton
    Public WithEvents tbDateiGemein As System.Windows.Forms.TextBox
    Public WithEvents tbDateiTrivial As System.Windows.Forms.TextBox
    Public WithEvents tbDateiLeicht As System.Windows.Forms.TextBox
    Public WithEvents tbDateiSchwer As System.Windows.Forms.TextBox
    Public WithEvents radGlAnzeig As System.Windows.Forms.RadioButton
    Public WithEvents chkStartwert As System.Windows.Forms.CheckBox
    Public WithEvents tbStartwert As System.Windows.Forms.TextBox
    Friend WithEvents chkTrivial As System.Windows.Forms.CheckBox
    Friend WithEvents chkLeicht As System.Windows.Forms.CheckBox
    Friend WithEvents chkSchwer As System.Windows.Forms.CheckBox
    Friend WithEvents radBeliebig As System.Windows.Forms.RadioButton
    Friend WithEvents radTrivial As System.Windows.Forms.RadioButton
    Friend WithEvents radLeicht As System.Windows.Forms.RadioButton
    Friend WithEvents radSchwer As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form5))
        Me.LabelKeineAnzeige = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkTrivial = New System.Windows.Forms.CheckBox
        Me.chkLeicht = New System.Windows.Forms.CheckBox
        Me.chkSchwer = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnSchwer = New System.Windows.Forms.Button
        Me.btnLeicht = New System.Windows.Forms.Button
        Me.tbDateiSchwer = New System.Windows.Forms.TextBox
        Me.tbDateiLeicht = New System.Windows.Forms.TextBox
        Me.tbDateiTrivial = New System.Windows.Forms.TextBox
        Me.btnTrivial = New System.Windows.Forms.Button
        Me.radGemein = New System.Windows.Forms.RadioButton
        Me.radSeparat = New System.Windows.Forms.RadioButton
        Me.tbDateiGemein = New System.Windows.Forms.TextBox
        Me.btnGemein = New System.Windows.Forms.Button
        Me.radGlAnzeig = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.radSchwer = New System.Windows.Forms.RadioButton
        Me.radLeicht = New System.Windows.Forms.RadioButton
        Me.radTrivial = New System.Windows.Forms.RadioButton
        Me.radBeliebig = New System.Windows.Forms.RadioButton
        Me.chkStartwert = New System.Windows.Forms.CheckBox
        Me.tbStartwert = New System.Windows.Forms.TextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelKeineAnzeige
        '
        Me.LabelKeineAnzeige.Location = New System.Drawing.Point(16, 8)
        Me.LabelKeineAnzeige.Name = "LabelKeineAnzeige"
        Me.LabelKeineAnzeige.Size = New System.Drawing.Size(544, 128)
        Me.LabelKeineAnzeige.TabIndex = 11
        Me.LabelKeineAnzeige.Text = "Zum Erzeugen einer Aufgabenstellung startet das Programm, ausgehend von einer unbelegten Spielfläche, einen Versuch duch zufällige Auswahl von Feldern und deren Inhalten. Die Felder werden - außer beim Mittelfeld - paarweise symmetrisch gewählt. Ab dem 6 Paar prüft das Programm nach jedem zugefügten Paar, ob es sich um einen eindeutig lösbaren Stand handelt oder ob ein Widerspruch besteht. Bei einem Widerspruch werden ausgehend vom letztvorausgehenden, noch mehrdeutigen Stand die beiden gewählten Feldinhalte zufällig auf alle noch zulässigen Werte abgewandelt. Wenn sich auch dabei keine eindeutige Lösung ergibt, wird der Versuch verworfen und ein neuer Versuch begonnen. Die Endstellung jedes Versuches wird zu Ihrer Unterhaltung auf der Spielfläche angezeigt. In der Statuszeile sehen Sie, wieviele Versuche bereits durchgeführt wurden und wieviele Lösungen dabei gefunden wurden. Über den entsprechenden Schalter können Sie das Erzeugen beenden."
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(464, 320)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "erzeugen"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(464, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 32)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "abbrechen"
        '
        'chkTrivial
        '
        Me.chkTrivial.Location = New System.Drawing.Point(8, 16)
        Me.chkTrivial.Name = "chkTrivial"
        Me.chkTrivial.Size = New System.Drawing.Size(104, 16)
        Me.chkTrivial.TabIndex = 0
        Me.chkTrivial.Text = "trivial lösbare"
        '
        'chkLeicht
        '
        Me.chkLeicht.Location = New System.Drawing.Point(8, 48)
        Me.chkLeicht.Name = "chkLeicht"
        Me.chkLeicht.Size = New System.Drawing.Size(96, 16)
        Me.chkLeicht.TabIndex = 3
        Me.chkLeicht.Text = "leicht lösbare"
        '
        'chkSchwer
        '
        Me.chkSchwer.Location = New System.Drawing.Point(8, 80)
        Me.chkSchwer.Name = "chkSchwer"
        Me.chkSchwer.Size = New System.Drawing.Size(104, 16)
        Me.chkSchwer.TabIndex = 6
        Me.chkSchwer.Text = "schwer lösbare"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(440, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 56)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Wenn die Datei schon existiert, dann werden die zu erzeugenden Aufgaben angefügt."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(440, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 56)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Schwere Aufgaben entstehen wesentlich seltener als triviale und leichte Aufgaben."
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnSchwer)
        Me.GroupBox1.Controls.Add(Me.btnLeicht)
        Me.GroupBox1.Controls.Add(Me.tbDateiSchwer)
        Me.GroupBox1.Controls.Add(Me.tbDateiLeicht)
        Me.GroupBox1.Controls.Add(Me.tbDateiTrivial)
        Me.GroupBox1.Controls.Add(Me.chkTrivial)
        Me.GroupBox1.Controls.Add(Me.chkLeicht)
        Me.GroupBox1.Controls.Add(Me.chkSchwer)
        Me.GroupBox1.Controls.Add(Me.btnTrivial)
        Me.GroupBox1.Location = New System.Drawing.Point(32, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 112)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'btnSchwer
        '
        Me.btnSchwer.Location = New System.Drawing.Point(328, 80)
        Me.btnSchwer.Name = "btnSchwer"
        Me.btnSchwer.Size = New System.Drawing.Size(56, 24)
        Me.btnSchwer.TabIndex = 8
        Me.btnSchwer.Text = "Auswahl"
        '
        'btnLeicht
        '
        Me.btnLeicht.Location = New System.Drawing.Point(328, 48)
        Me.btnLeicht.Name = "btnLeicht"
        Me.btnLeicht.Size = New System.Drawing.Size(56, 24)
        Me.btnLeicht.TabIndex = 5
        Me.btnLeicht.Text = "Auswahl"
        '
        'tbDateiSchwer
        '
        Me.tbDateiSchwer.Location = New System.Drawing.Point(112, 80)
        Me.tbDateiSchwer.Name = "tbDateiSchwer"
        Me.tbDateiSchwer.Size = New System.Drawing.Size(208, 20)
        Me.tbDateiSchwer.TabIndex = 7
        Me.tbDateiSchwer.Text = "Schwer.sdu"
        '
        'tbDateiLeicht
        '
        Me.tbDateiLeicht.Location = New System.Drawing.Point(112, 48)
        Me.tbDateiLeicht.Name = "tbDateiLeicht"
        Me.tbDateiLeicht.Size = New System.Drawing.Size(208, 20)
        Me.tbDateiLeicht.TabIndex = 4
        Me.tbDateiLeicht.Text = "Leicht.sdu"
        '
        'tbDateiTrivial
        '
        Me.tbDateiTrivial.Location = New System.Drawing.Point(112, 16)
        Me.tbDateiTrivial.Name = "tbDateiTrivial"
        Me.tbDateiTrivial.Size = New System.Drawing.Size(208, 20)
        Me.tbDateiTrivial.TabIndex = 1
        Me.tbDateiTrivial.Text = "Trivial.sdu"
        '
        'btnTrivial
        '
        Me.btnTrivial.Location = New System.Drawing.Point(328, 16)
        Me.btnTrivial.Name = "btnTrivial"
        Me.btnTrivial.Size = New System.Drawing.Size(56, 24)
        Me.btnTrivial.TabIndex = 2
        Me.btnTrivial.Text = "Auswahl"
        '
        'radGemein
        '
        Me.radGemein.Location = New System.Drawing.Point(16, 144)
        Me.radGemein.Name = "radGemein"
        Me.radGemein.Size = New System.Drawing.Size(216, 16)
        Me.radGemein.TabIndex = 0
        Me.radGemein.Text = "in einer gemeinsamen Datei speichern"
        '
        'radSeparat
        '
        Me.radSeparat.Location = New System.Drawing.Point(16, 168)
        Me.radSeparat.Name = "radSeparat"
        Me.radSeparat.Size = New System.Drawing.Size(184, 24)
        Me.radSeparat.TabIndex = 1
        Me.radSeparat.Text = "in separaten Dateien speichern"
        '
        'tbDateiGemein
        '
        Me.tbDateiGemein.Location = New System.Drawing.Point(224, 144)
        Me.tbDateiGemein.Name = "tbDateiGemein"
        Me.tbDateiGemein.Size = New System.Drawing.Size(208, 20)
        Me.tbDateiGemein.TabIndex = 3
        Me.tbDateiGemein.Text = "Gemeinsam.sdu"
        '
        'btnGemein
        '
        Me.btnGemein.Location = New System.Drawing.Point(440, 144)
        Me.btnGemein.Name = "btnGemein"
        Me.btnGemein.Size = New System.Drawing.Size(56, 24)
        Me.btnGemein.TabIndex = 4
        Me.btnGemein.Text = "Auswahl"
        '
        'radGlAnzeig
        '
        Me.radGlAnzeig.Location = New System.Drawing.Point(16, 296)
        Me.radGlAnzeig.Name = "radGlAnzeig"
        Me.radGlAnzeig.Size = New System.Drawing.Size(272, 16)
        Me.radGlAnzeig.TabIndex = 2
        Me.radGlAnzeig.Text = "nur eine, gleich anzuzeigende Aufgabe erzeugen"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radSchwer)
        Me.GroupBox2.Controls.Add(Me.radLeicht)
        Me.GroupBox2.Controls.Add(Me.radTrivial)
        Me.GroupBox2.Controls.Add(Me.radBeliebig)
        Me.GroupBox2.Location = New System.Drawing.Point(32, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(152, 80)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Schwierigkeit"
        '
        'radSchwer
        '
        Me.radSchwer.Location = New System.Drawing.Point(80, 48)
        Me.radSchwer.Name = "radSchwer"
        Me.radSchwer.Size = New System.Drawing.Size(64, 16)
        Me.radSchwer.TabIndex = 3
        Me.radSchwer.Text = "schwer"
        '
        'radLeicht
        '
        Me.radLeicht.Location = New System.Drawing.Point(80, 24)
        Me.radLeicht.Name = "radLeicht"
        Me.radLeicht.Size = New System.Drawing.Size(64, 16)
        Me.radLeicht.TabIndex = 2
        Me.radLeicht.Text = "leicht"
        '
        'radTrivial
        '
        Me.radTrivial.Location = New System.Drawing.Point(8, 48)
        Me.radTrivial.Name = "radTrivial"
        Me.radTrivial.Size = New System.Drawing.Size(64, 16)
        Me.radTrivial.TabIndex = 1
        Me.radTrivial.Text = "trivial"
        '
        'radBeliebig
        '
        Me.radBeliebig.Location = New System.Drawing.Point(8, 24)
        Me.radBeliebig.Name = "radBeliebig"
        Me.radBeliebig.Size = New System.Drawing.Size(64, 16)
        Me.radBeliebig.TabIndex = 0
        Me.radBeliebig.Text = "beliebig"
        '
        'chkStartwert
        '
        Me.chkStartwert.Location = New System.Drawing.Point(200, 312)
        Me.chkStartwert.Name = "chkStartwert"
        Me.chkStartwert.Size = New System.Drawing.Size(240, 48)
        Me.chkStartwert.TabIndex = 7
        Me.chkStartwert.Text = "Startwert des Zufallsgenerators vorgeben; dadurch ist es möglich, dieselbe Aufgabe reproduzierbar zu erzeugen"
        '
        'tbStartwert
        '
        Me.tbStartwert.Location = New System.Drawing.Point(224, 360)
        Me.tbStartwert.MaxLength = 6
        Me.tbStartwert.Name = "tbStartwert"
        Me.tbStartwert.Size = New System.Drawing.Size(48, 20)
        Me.tbStartwert.TabIndex = 8
        Me.tbStartwert.Text = "1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "sdu"
        Me.SaveFileDialog1.Filter = "Sudoku (sdu)|*.sdu"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'Form5
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(570, 400)
        Me.Controls.Add(Me.tbStartwert)
        Me.Controls.Add(Me.chkStartwert)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.radGlAnzeig)
        Me.Controls.Add(Me.btnGemein)
        Me.Controls.Add(Me.tbDateiGemein)
        Me.Controls.Add(Me.radSeparat)
        Me.Controls.Add(Me.radGemein)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.LabelKeineAnzeige)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.Text = "Erzeugen von Sudoku-Aufgaben"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
