Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Sie kann mit dem Windows Form-Designer modifiziert werden.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnNeu As System.Windows.Forms.Button
    Friend WithEvents btnAnfang As System.Windows.Forms.Button
    Friend WithEvents btnFix As System.Windows.Forms.Button
    Friend WithEvents btnLaden As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnLoesen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdTrivial As System.Windows.Forms.RadioButton
    Friend WithEvents rdKompl As System.Windows.Forms.RadioButton
    Friend WithEvents rdLeicht As System.Windows.Forms.RadioButton
    Friend WithEvents btnErzeug As System.Windows.Forms.Button
    Friend WithEvents btnDruck As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnErlaeut As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents chk00Einschr As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnSpeichern As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents chk01NakSing As System.Windows.Forms.CheckBox
    Friend WithEvents chk02HiSing As System.Windows.Forms.CheckBox
    Friend WithEvents chk03BlZlSp As System.Windows.Forms.CheckBox
    Friend WithEvents chk04BlBl As System.Windows.Forms.CheckBox
    Friend WithEvents chk05NakPairs As System.Windows.Forms.CheckBox
    Friend WithEvents chk06HiTrip As System.Windows.Forms.CheckBox
    Friend WithEvents chk07XWing As System.Windows.Forms.CheckBox
    Friend WithEvents chk08SwFish As System.Windows.Forms.CheckBox
    Friend WithEvents chk09ForChains As System.Windows.Forms.CheckBox
    Friend WithEvents chk10XYWing As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnNeu = New System.Windows.Forms.Button
        Me.btnAnfang = New System.Windows.Forms.Button
        Me.btnFix = New System.Windows.Forms.Button
        Me.btnLaden = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnLoesen = New System.Windows.Forms.Button
        Me.rdTrivial = New System.Windows.Forms.RadioButton
        Me.rdKompl = New System.Windows.Forms.RadioButton
        Me.rdLeicht = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnErzeug = New System.Windows.Forms.Button
        Me.btnDruck = New System.Windows.Forms.Button
        Me.chk01NakSing = New System.Windows.Forms.CheckBox
        Me.chk02HiSing = New System.Windows.Forms.CheckBox
        Me.chk03BlZlSp = New System.Windows.Forms.CheckBox
        Me.chk04BlBl = New System.Windows.Forms.CheckBox
        Me.chk05NakPairs = New System.Windows.Forms.CheckBox
        Me.chk06HiTrip = New System.Windows.Forms.CheckBox
        Me.chk07XWing = New System.Windows.Forms.CheckBox
        Me.chk08SwFish = New System.Windows.Forms.CheckBox
        Me.chk09ForChains = New System.Windows.Forms.CheckBox
        Me.chk10XYWing = New System.Windows.Forms.CheckBox
        Me.btnErlaeut = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.chk00Einschr = New System.Windows.Forms.CheckBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnSpeichern = New System.Windows.Forms.Button
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Location = New System.Drawing.Point(24, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 328)
        Me.Panel1.TabIndex = 0
        '
        'btnNeu
        '
        Me.btnNeu.Location = New System.Drawing.Point(128, 8)
        Me.btnNeu.Name = "btnNeu"
        Me.btnNeu.Size = New System.Drawing.Size(88, 32)
        Me.btnNeu.TabIndex = 3
        Me.btnNeu.Text = "neu (F4)"
        '
        'btnAnfang
        '
        Me.btnAnfang.Location = New System.Drawing.Point(16, 48)
        Me.btnAnfang.Name = "btnAnfang"
        Me.btnAnfang.Size = New System.Drawing.Size(104, 32)
        Me.btnAnfang.TabIndex = 2
        Me.btnAnfang.Text = "auf fix. Aufgabe rücksetzen (F2)"
        '
        'btnFix
        '
        Me.btnFix.Location = New System.Drawing.Point(16, 8)
        Me.btnFix.Name = "btnFix"
        Me.btnFix.Size = New System.Drawing.Size(104, 32)
        Me.btnFix.TabIndex = 1
        Me.btnFix.Text = "Aufgabenstellung fixieren"
        '
        'btnLaden
        '
        Me.btnLaden.Location = New System.Drawing.Point(128, 48)
        Me.btnLaden.Name = "btnLaden"
        Me.btnLaden.Size = New System.Drawing.Size(88, 32)
        Me.btnLaden.TabIndex = 4
        Me.btnLaden.Text = "Aufg. wählen (F5 / F6)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "SuDoku-Datei|*.sdu"
        Me.OpenFileDialog1.Title = "Laden einer Sudoku-Datei"
        '
        'btnLoesen
        '
        Me.btnLoesen.Location = New System.Drawing.Point(60, 36)
        Me.btnLoesen.Name = "btnLoesen"
        Me.btnLoesen.Size = New System.Drawing.Size(68, 24)
        Me.btnLoesen.TabIndex = 3
        Me.btnLoesen.Text = "lösen (F8)"
        '
        'rdTrivial
        '
        Me.rdTrivial.Checked = True
        Me.rdTrivial.Location = New System.Drawing.Point(8, 16)
        Me.rdTrivial.Name = "rdTrivial"
        Me.rdTrivial.Size = New System.Drawing.Size(64, 16)
        Me.rdTrivial.TabIndex = 0
        Me.rdTrivial.TabStop = True
        Me.rdTrivial.Text = "trivial"
        '
        'rdKompl
        '
        Me.rdKompl.Location = New System.Drawing.Point(8, 64)
        Me.rdKompl.Name = "rdKompl"
        Me.rdKompl.Size = New System.Drawing.Size(72, 16)
        Me.rdKompl.TabIndex = 2
        Me.rdKompl.Text = "komplett"
        '
        'rdLeicht
        '
        Me.rdLeicht.Location = New System.Drawing.Point(8, 40)
        Me.rdLeicht.Name = "rdLeicht"
        Me.rdLeicht.Size = New System.Drawing.Size(56, 16)
        Me.rdLeicht.TabIndex = 1
        Me.rdLeicht.Text = "leicht"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnLoesen)
        Me.GroupBox1.Controls.Add(Me.rdTrivial)
        Me.GroupBox1.Controls.Add(Me.rdLeicht)
        Me.GroupBox1.Controls.Add(Me.rdKompl)
        Me.GroupBox1.Location = New System.Drawing.Point(400, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 88)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnErzeug
        '
        Me.btnErzeug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnErzeug.Location = New System.Drawing.Point(304, 8)
        Me.btnErzeug.Name = "btnErzeug"
        Me.btnErzeug.Size = New System.Drawing.Size(88, 32)
        Me.btnErzeug.TabIndex = 7
        Me.btnErzeug.Text = "erzeugen"
        '
        'btnDruck
        '
        Me.btnDruck.Location = New System.Drawing.Point(224, 8)
        Me.btnDruck.Name = "btnDruck"
        Me.btnDruck.Size = New System.Drawing.Size(72, 32)
        Me.btnDruck.TabIndex = 5
        Me.btnDruck.Text = "drucken"
        '
        'chk01NakSing
        '
        Me.chk01NakSing.Location = New System.Drawing.Point(424, 160)
        Me.chk01NakSing.Name = "chk01NakSing"
        Me.chk01NakSing.Size = New System.Drawing.Size(104, 26)
        Me.chk01NakSing.TabIndex = 13
        Me.chk01NakSing.Text = "Naked Single"
        '
        'chk02HiSing
        '
        Me.chk02HiSing.Location = New System.Drawing.Point(424, 184)
        Me.chk02HiSing.Name = "chk02HiSing"
        Me.chk02HiSing.Size = New System.Drawing.Size(104, 26)
        Me.chk02HiSing.TabIndex = 14
        Me.chk02HiSing.Text = "Hidden Single"
        '
        'chk03BlZlSp
        '
        Me.chk03BlZlSp.Location = New System.Drawing.Point(424, 208)
        Me.chk03BlZlSp.Name = "chk03BlZlSp"
        Me.chk03BlZlSp.Size = New System.Drawing.Size(104, 26)
        Me.chk03BlZlSp.TabIndex = 15
        Me.chk03BlZlSp.Text = "Block-Spalte-Zeile"
        '
        'chk04BlBl
        '
        Me.chk04BlBl.Location = New System.Drawing.Point(424, 232)
        Me.chk04BlBl.Name = "chk04BlBl"
        Me.chk04BlBl.Size = New System.Drawing.Size(104, 26)
        Me.chk04BlBl.TabIndex = 16
        Me.chk04BlBl.Text = "Block-Block"
        '
        'chk05NakPairs
        '
        Me.chk05NakPairs.Location = New System.Drawing.Point(424, 256)
        Me.chk05NakPairs.Name = "chk05NakPairs"
        Me.chk05NakPairs.Size = New System.Drawing.Size(104, 26)
        Me.chk05NakPairs.TabIndex = 17
        Me.chk05NakPairs.Text = "Naked Pairs"
        '
        'chk06HiTrip
        '
        Me.chk06HiTrip.Location = New System.Drawing.Point(424, 280)
        Me.chk06HiTrip.Name = "chk06HiTrip"
        Me.chk06HiTrip.Size = New System.Drawing.Size(104, 26)
        Me.chk06HiTrip.TabIndex = 18
        Me.chk06HiTrip.Text = "Hidden Triples"
        '
        'chk07XWing
        '
        Me.chk07XWing.Location = New System.Drawing.Point(424, 304)
        Me.chk07XWing.Name = "chk07XWing"
        Me.chk07XWing.Size = New System.Drawing.Size(104, 26)
        Me.chk07XWing.TabIndex = 19
        Me.chk07XWing.Text = "X-Wing"
        '
        'chk08SwFish
        '
        Me.chk08SwFish.Location = New System.Drawing.Point(424, 328)
        Me.chk08SwFish.Name = "chk08SwFish"
        Me.chk08SwFish.Size = New System.Drawing.Size(104, 26)
        Me.chk08SwFish.TabIndex = 20
        Me.chk08SwFish.Text = "Swordfish"
        '
        'chk09ForChains
        '
        Me.chk09ForChains.Enabled = False
        Me.chk09ForChains.Location = New System.Drawing.Point(424, 352)
        Me.chk09ForChains.Name = "chk09ForChains"
        Me.chk09ForChains.Size = New System.Drawing.Size(104, 26)
        Me.chk09ForChains.TabIndex = 21
        Me.chk09ForChains.Text = "Forcing Chains"
        '
        'chk10XYWing
        '
        Me.chk10XYWing.Enabled = False
        Me.chk10XYWing.Location = New System.Drawing.Point(424, 376)
        Me.chk10XYWing.Name = "chk10XYWing"
        Me.chk10XYWing.Size = New System.Drawing.Size(104, 26)
        Me.chk10XYWing.TabIndex = 22
        Me.chk10XYWing.Text = "XY-Wing"
        '
        'btnErlaeut
        '
        Me.btnErlaeut.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnErlaeut.Location = New System.Drawing.Point(304, 48)
        Me.btnErlaeut.Name = "btnErlaeut"
        Me.btnErlaeut.Size = New System.Drawing.Size(88, 32)
        Me.btnErlaeut.TabIndex = 8
        Me.btnErlaeut.Text = "F1 = Hilfe und Erläuterungen"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(424, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Auswahl-Kriterien:"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowPrintToFile = False
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(278, 54)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'chk00Einschr
        '
        Me.chk00Einschr.Checked = True
        Me.chk00Einschr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk00Einschr.Location = New System.Drawing.Point(424, 104)
        Me.chk00Einschr.Name = "chk00Einschr"
        Me.chk00Einschr.Size = New System.Drawing.Size(104, 26)
        Me.chk00Einschr.TabIndex = 10
        Me.chk00Einschr.Text = "Feldauswahl unterstützt"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "sdu"
        Me.SaveFileDialog1.Filter = "Sudoku (sdu)|*.sdu"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'btnSpeichern
        '
        Me.btnSpeichern.Location = New System.Drawing.Point(224, 48)
        Me.btnSpeichern.Name = "btnSpeichern"
        Me.btnSpeichern.Size = New System.Drawing.Size(72, 32)
        Me.btnSpeichern.TabIndex = 6
        Me.btnSpeichern.Text = "speichern"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 430)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(544, 16)
        Me.StatusBar1.TabIndex = 23
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(544, 446)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.btnSpeichern)
        Me.Controls.Add(Me.chk00Einschr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnErlaeut)
        Me.Controls.Add(Me.chk10XYWing)
        Me.Controls.Add(Me.chk09ForChains)
        Me.Controls.Add(Me.chk08SwFish)
        Me.Controls.Add(Me.chk07XWing)
        Me.Controls.Add(Me.chk06HiTrip)
        Me.Controls.Add(Me.chk05NakPairs)
        Me.Controls.Add(Me.chk04BlBl)
        Me.Controls.Add(Me.chk03BlZlSp)
        Me.Controls.Add(Me.chk02HiSing)
        Me.Controls.Add(Me.chk01NakSing)
        Me.Controls.Add(Me.btnDruck)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLaden)
        Me.Controls.Add(Me.btnFix)
        Me.Controls.Add(Me.btnAnfang)
        Me.Controls.Add(Me.btnNeu)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnErzeug)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Sudoku"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
