Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form3))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label42 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(584, 384)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(576, 358)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Bedienung"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(558, 452)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Das Programm verfügt über zwei Arbeitsweisen, abhängig davon, ob die Feldauswahl" & _
        " unterstützt wird:$$a) das vom Programm unterstützte Lösen einer Problemstellung" & _
        ", indem alle infragekommenden Werte für die noch offenen Felder angezeigt werden" & _
        ". Der Spieler wählt für jeden Zug einen Wert aus der vorhandenen Auswahl aus. Na" & _
        "ch jedem Zug wird vom Programm die Auswahl für alle Felder automatisch aktualisi" & _
        "ert. Durch die Auswahlkriterien lassen sich Unterstützungen zum Vorschlagen einz" & _
        "igmöglicher Werte oder zum Ausschluß von Werten anhand bestimmter Regeln einscha" & _
        "lten.$$b) die freie Auswahl durch den Benutzer ohne wesentliche Hilfestellungen.$" & _
        "$$$Die Bedienung erfolgt durch Anklicken der verfügbaren kleinen Ziffern oder - z" & _
        "um Rücksetzen einer fälschlich getroffenen Auswahl - durch Anklicken einer großen" & _
        " Ziffer. Auf dieselbe Art kann man auch - ausgehend von einem Neuzustand - selbs" & _
        "t eine Aufgabenstellung nach einer vorhandenen Vorlage vorgeben. Danach oder auc" & _
        "h während des Lösungsvorganges kann man den Spielstand fixieren, um erstens die " & _
        "Aufgabenstellung farblich von der Lösung zu unterscheiden, zweitens das versehent" & _
        "liche Rücksetzen zu verhindern, drittens das bewußte Rücksetzen auf den Ausgangs" & _
        "stand des Spieles zu ermöglichen und viertens diesen Stand zu speichern oder zu d" & _
        "rucken. In der Arbeitsweise b) lassen sich mit der rechten Maustaste - nur zur e" & _
        "igenen Orientierung - verfügbare Werte aus- oder wieder einschließen.$$$$Aufgaben" & _
        "stellungen können aus einer Datei geladen werden. Die Dateien haben einen sehr e" & _
        "infachen Aufbau und können anhand eines Musters leicht selbst mit einem Editor er" & _
        "zeugt werden. Eine Datei kann mehrere Aufgabenstellungen enthalten. Im Anschluß a" & _
        "n die Dateiauswahl sowie insbesondere auch  n" & ChrW(160) & "a" & ChrW(160) & "c" & ChrW(160) & "h" & _
        ChrW(160) & ChrW(160) & ChrW(160) & "A" & ChrW(160) & "b" & ChrW(160) & "b" & ChrW(160) & "r" & _
        ChrW(160) & "u" & ChrW(160) & "c" & ChrW(160) & "h  der Dateiauswahl oder per Funktionstaste F6" & _
        " steht eine Auswahl der in einer Datei enthaltenen Spiele zur Verfügung, wenn di" & _
        "e (letztgeladene) Datei mehrere Spiele enthält. Die laufende Nummer kann geänder" & _
        "t, inkrementiert oder dekrementiert werden. Nach Verlassen mit ENTER oder TAB st" & _
        "artet das gewählte Spiel. Eine per Kommandozeilenparameter angegebene Datei wird" & _
        " bei Start des Programmes geladen.$$Eine in der Anzeige befindliche, fixierte Auf" & _
        "gabenstellung kann in eine neue Datei oder durch Anhängen an eine schon vorhande" & _
        "ne Datei gespeichert werden. Eine in der Anzeige befindliche, fixierte Aufgabenst" & _
        "ellung oder die Aufgaben der aktuell geladene Datei können gedruckt werden.$$Das " & _
        "Programm löst Aufgaben ganz oder teilweise in drei wählbaren Komplexitätsstufen: " & _
        "triviale Lösungen sind solche, bei denen es für ein Feld nur einen zulässigen Wer" & _
        "t gibt; einfache Lösungen schließen solche Felder ein, bei denen ein bestimmter W" & _
        "ert je Zeile/Spalte/9er-Block nur an genau einer Stelle zulässig ist. Auch das ko" & _
        "mplette Lösen erfolgt in den meisten Fällen im Sekundenbereich; es gibt aber Fäll" & _
        "e, in denen das Lösen / der Lösungsversuch wesentlich mehr Zeit erfordert, in ein" & _
        "em Testbeispiel bis zu mehreren Stunden. In solchen Fällen zeigt das Programm in " & _
        "der Statuszeile Zwischeninformationen und stellt eine Abbruchmöglichkeit zur Verf" & _
        "ügung.$$Hinweise zum Erzeugen von Sudoku-Aufgabenstellungen sind im betreffenden " & _
        "Fenster enthalten."
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.AutoScrollMargin = New System.Drawing.Size(30, 30)
        Me.TabPage2.AutoScrollMinSize = New System.Drawing.Size(100, 100)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.PictureBox9)
        Me.TabPage2.Controls.Add(Me.PictureBox10)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.PictureBox7)
        Me.TabPage2.Controls.Add(Me.PictureBox8)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.Label111)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.PictureBox22)
        Me.TabPage2.Controls.Add(Me.PictureBox21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.PictureBox6)
        Me.TabPage2.Controls.Add(Me.PictureBox5)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.PictureBox15)
        Me.TabPage2.Controls.Add(Me.PictureBox14)
        Me.TabPage2.Controls.Add(Me.PictureBox13)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.PictureBox12)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.PictureBox11)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.PictureBox4)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(576, 358)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Erläuterungen"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(24, 488)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(344, 64)
        Me.Label42.TabIndex = 100
        Me.Label42.Text = "Wenn ein Wert in zwei fluchtenden Blöcken nur in jeweils zwei gleichen fluchtende" & _
        "n Spalten (Zeilen) vorkommen kann, dann ist dieser Wert aus den gleichen Spalten" & _
        " (Zeilen) des letzten Blockes auszuschließen. - Im Beispiel kann der Wert ""3"" in" & _
        " den grün markierten Felder nicht vorkommen."
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(384, 608)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 99
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(384, 472)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 98
        Me.PictureBox10.TabStop = False
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(24, 624)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(344, 32)
        Me.Label43.TabIndex = 97
        Me.Label43.Text = "Das ist ein weiteres Beispiel für denselben Sachverhalt. Hier kann der Wert ""2"" i" & _
        "n den grün markierten Felder nicht vorkommen."
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(24, 472)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(112, 24)
        Me.Label44.TabIndex = 96
        Me.Label44.Text = "4. Block/Block:"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(24, 736)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(112, 16)
        Me.Label41.TabIndex = 95
        Me.Label41.Text = "5. Naked Pairs:"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(24, 112)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(440, 16)
        Me.Label32.TabIndex = 94
        Me.Label32.Text = "1. Naked Single (einziger Wert):"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(24, 128)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(504, 40)
        Me.Label33.TabIndex = 93
        Me.Label33.Text = "Jeder Wert darf in einer Zeile, einer Spalte und in einem 9-er Block nur ein Mal " & _
        "vorkommen. Wenn nach Anwendung dieser Regel für ein Feld nur noch ein Wert infra" & _
        "ge kommt, dann muss dies der Lösungswert für das Feld sein."
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(24, 328)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(344, 72)
        Me.Label34.TabIndex = 92
        Me.Label34.Text = "Für den Wert eines Zeilenfeldes gibt es im gekreuzten Block nur eine infrage komm" & _
        "ende Spalte. Damit kann dieser Wert aus den anderen Feldern der betroffenen Spal" & _
        "te ausgeschlossen werden. Die im Beispiel grün markierten Felder können der Wert" & _
        " ""7"" nicht enthalten."
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(384, 328)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 91
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(384, 184)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 90
        Me.PictureBox8.TabStop = False
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(24, 312)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(136, 24)
        Me.Label36.TabIndex = 88
        Me.Label36.Text = "3. Block/Spalte/Zeile:"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(24, 200)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(344, 96)
        Me.Label37.TabIndex = 87
        Me.Label37.Text = "Ein feststehender Wert in einer Zeile/Spalte schließt diesen Wert aus den mitbetr" & _
        "offenen Feldern der gekreuzten Blöcken aus. Oder allgemeiner: Wenn für einen Wer" & _
        "t innerhalb einer Zeile, einer Spalte oder eines 9-er Blockes nur noch ein Feld " & _
        "infrage kommt, dann muss das Feld diesen Wert enthalten. - Im Beispiel muss das " & _
        "grün markierte Feld den Wert ""2"" enthalten."
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(24, 184)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(208, 24)
        Me.Label38.TabIndex = 86
        Me.Label38.Text = "2. Hidden Single (einzige Stelle):"
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(24, 16)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(496, 80)
        Me.Label111.TabIndex = 84
        Me.Label111.Text = "Durch die Häkchen bezüglich der Auswahlkriterien können Sie die vom Programm zu t" & _
        "reffende Auswahl der je Feld noch verfügbaren Werte anpassen. Die Auswirkung der " & _
        "Häkchen entspricht den im folgenden beschriebenen Lösungstechniken.$$Begriffe un" & _
        "d Beispiele stammen aus dem Buch ""Sudoku für Experten"" vom Knaur-Verlag, 2005. " & _
        "Dieses wiederum bezieht sich auf ""www.SadManSoftware.com"", wo dieselben Begriffe" & _
        " und Bespiele (auf englisch bzw. erweitert und richtiger) stehen."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(24, 1776)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(349, 16)
        Me.Label29.TabIndex = 83
        Me.Label29.Text = "(Dieses Verfahren ist nicht in die Programmfunktionalität umgesetzt.)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(24, 1600)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(349, 16)
        Me.Label28.TabIndex = 82
        Me.Label28.Text = "(Dieses Verfahren ist nicht in die Programmfunktionalität umgesetzt.)"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(24, 1712)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(376, 56)
        Me.Label26.TabIndex = 81
        Me.Label26.Text = "Durch eine Fallunterscheidung in einem Feld schließt sich ein Wert für ein anderes" & _
        " Feld aus. - Im Beispiel werden für das türkisfarbig Feld beide Möglichkeiten - e" & _
        "inerseits ""1"" und andererseits ""5"" - versucht. In beiden Fällen ist für das grün" & _
        "farbige Feld der Wert ""9"" ausgeschlossen."
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(24, 1696)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(112, 16)
        Me.Label27.TabIndex = 80
        Me.Label27.Text = "10. XY-Wing:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(24, 1528)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(344, 64)
        Me.Label24.TabIndex = 79
        Me.Label24.Text = "Durch eine Fallunterscheidung in einem Feld ergibt sich der Inhalt eines anderen F" & _
        "eldes. - Im Beispiel werden für das türkisfarbig Feld beide Möglichkeiten - einer" & _
        "seits ""2"" und andererseits ""7"" - versucht. In beiden Fällen ist für das grünfarbi" & _
        "ge Feld nur der Wert ""2"" möglich."
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(24, 1512)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 16)
        Me.Label25.TabIndex = 78
        Me.Label25.Text = "9. Forcing Chains:"
        '
        'PictureBox22
        '
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(408, 1704)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(90, 86)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox22.TabIndex = 77
        Me.PictureBox22.TabStop = False
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(376, 1512)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(137, 145)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox21.TabIndex = 76
        Me.PictureBox21.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(24, 1352)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(352, 128)
        Me.Label22.TabIndex = 75
        Me.Label22.Text = "Wenn ein Wert innerhalb von drei beliebigen Spalten jeweils genau an zwei Positio" & _
        "nen zulässig ist, und wenn dies Positionen paarweise in denselben Zeilen liegen," & _
        " dann liegt ein Swordfish vor. Der betroffene Wert kann aus anderen Feldern dera" & _
        "rjenigen Zeilen, in denen die Paare liegen, ausgeschlossen werden. Die Umkehrung" & _
        " bezüglich Zeilen/Spalten gilt analog. - Im Beispiel kann der Wert ""5"" genau an " & _
        "den farblich markierten Feldern vorkommen. Die gelb markierten Felder interessie" & _
        "ren hier nicht. Die grün markierten Felder bilden den Swordfish. In den türkis m" & _
        "arkierten Feldern kann der Wert ""5"" ausgeschlossen werden."
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(24, 1336)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 16)
        Me.Label23.TabIndex = 74
        Me.Label23.Text = "8. Swordfish:"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(24, 1224)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(344, 88)
        Me.Label20.TabIndex = 73
        Me.Label20.Text = "Wenn ein Wert in zwei Zeilen nur jeweils an gleichen Spalten-Positionen zulässig i" & _
        "st, dann kann er aus den anderen Zeilen ausgeschlossen werden. Die Umkehrung des " & _
        "Sachverhaltes bezüglich Zeilen/Spalten gilt analog. - Im Beispiel ist der Wert ""9" & _
        """ innerhalb der ersten und innerhalb der letzten Zeile nur jeweils in den türkis" & _
        " markierten Felden zulässig. Der Wert ""9"" kann also aus den Zeilen 2, 7 und 8 aus" & _
        "geschlossen werden."
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 1208)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 16)
        Me.Label21.TabIndex = 72
        Me.Label21.Text = "7. X-Wing:"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(384, 1352)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 71
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(384, 1216)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 70
        Me.PictureBox5.TabStop = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(24, 1120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(504, 32)
        Me.Label19.TabIndex = 69
        Me.Label19.Text = "Im vorstehenden Beispiel kommen die Werte 1, 3 und 7 nur in drei Feldern vor. In d" & _
        "iesen Feldern können andere Werte ausgeschlossen werden. Es ergibt sich folgendes" & _
        ":"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(24, 1032)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(504, 40)
        Me.Label18.TabIndex = 68
        Me.Label18.Text = "Wenn innerhalb einer Zeile, einer Spalte oder eines 9-er Blockes 3 Werte in maxim" & _
        "al 3 Feldern vorkommen, dann können andere Werte in diesen Zellen ausgeschlossen" & _
        " werden. Die Regel gilt auch analog für mehr als 3 Werte. (Das Programm bearbeit" & _
        "et nur genau 3 Werte)"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(120, 1152)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(239, 33)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 67
        Me.PictureBox15.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(120, 1080)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(239, 33)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 66
        Me.PictureBox14.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(128, 952)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(239, 33)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 65
        Me.PictureBox13.TabStop = False
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(24, 920)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(504, 32)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Jetzt kommt das Zahlenpaar 6-9 genau zwei Mal vor. Dieselbe Regel kann erneut ange" & _
        "wendet werden. Es ergibt sich folgendes:"
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(128, 872)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(239, 33)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 63
        Me.PictureBox12.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(24, 840)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(504, 32)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "Im vorstehenden Beispiel kommt das Zahlenpaar 2-5 genau zwei Mal vor. Die Werte 2 " & _
        "und 5 sind aus den anderen Feldern auszuschließen. Daraus ergibt sich folgendes:"
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(128, 800)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(239, 33)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 61
        Me.PictureBox11.TabStop = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(-1, -710)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(440, 28)
        Me.Label14.TabIndex = 60
        Me.Label14.Text = "1. Grundregel:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(-1, -694)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(504, 36)
        Me.Label15.TabIndex = 59
        Me.Label15.Text = "Jeder Wert darf in einer Zeile, einer Spalte und in einem 9-er Block nur ein Mal " & _
        "vorkommen."
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(-1, -278)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(344, 76)
        Me.Label13.TabIndex = 58
        Me.Label13.Text = "Wenn ein Wert in zwei fluchtenden Blöcken nur in jeweils gleichen Spalten (Zeilen)" & _
        " vorkommen kann, dann ist dieser Wert aus den gleichen Spalten (Zeilen) des letz" & _
        "ten Blockes auszuschließen. - Im Beispiel kann der Wert ""3"" in den grün markiert" & _
        "en Felder nicht vorkommen."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(-1, -430)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(344, 84)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "Für den Wert eines Zeilenfeldes gibt es im gekreuzten Block nur eine infrage komm" & _
        "ende Spalte. Damit kann dieser Wert aus den anderen Feldern der betroffenen Spal" & _
        "te ausgeschlossen werden. Die im Beispiel grün markierten Felder können der Wert" & _
        " ""7"" nicht enthalten."
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(359, -174)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(120, 132)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 56
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(359, -302)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(120, 132)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 55
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(359, -446)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(120, 132)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 54
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(359, -598)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(120, 132)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(-1, -662)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(440, 28)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "2. Naked Single:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(-1, -166)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(344, 44)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Das ist ein weiteres Beispiel für denselben Sachverhalt. Hier kann der Wert ""2"" i" & _
        "n den grün markierten Felder nicht vorkommen."
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(24, 1008)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "6. Hidden Triples:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(24, 752)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(504, 40)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "Wenn ein gleiches Zahlenpaar in einer Zeile, in einer Spalte oder in einem 9-er B" & _
        "lock genau zwei Mal vorkommt, dann sind die betroffenen Werte aus den anderen Fe" & _
        "ldern der Zeile, der Spalte bzw. des 9-er Blockes auszuschließen."
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-1, -30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 28)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "6. Naked Pairs:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(-1, -294)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 36)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "5. Block/Block:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(-1, -446)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 36)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "4. Block/Spalte/Zeile:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(-1, -582)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(344, 60)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Ein feststehender Wert in einer Zeile/Spalte schließt diesen Wert aus den mitbetro" & _
        "ffenen Feldern der gekreuzten Blöcken aus. - Im Beispiel muss das grün markierte" & _
        " Feld den Wert ""2"" enhalten."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-1, -598)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 36)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "3. Hidden Single:"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(-1, -646)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(504, 44)
        Me.Label30.TabIndex = 43
        Me.Label30.Text = "Wenn ein Wert in einer Zeile, einer Spalte oder in einem 9-er Block genau ein Mal " & _
        "vorkommt, dann ist er der Lösungswert für dieses Feld."
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(-1, -798)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(496, 84)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Durch die Häkchen bezüglich der Auswahlkriterien können Sie die vom Programm zu t" & _
        "reffende Auswahl der je Feld noch verfügbaren Werte anpassen. Die Häkchen bewirk" & _
        "en im einzelnen folgendes: $$Begriffe und Beispiele stammen aus dem Buch ""Sudoku" & _
        " für Experten"" vom Knaur-Verlag, 2005. Dieses wiederum bezieht sich auf ""www.SadM" & _
        "anSoftware.com"", wo dieselben Begriffe und Bespiele (auf englisch bzw. erweitert " & _
        "und richtiger) stehen. "
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(576, 358)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Info ""über"""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 80)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(151, 16)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.autorenseite.example"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(168, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 48)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "programmiert von Max Mustermann mit VisualBasic.NET im Januar 2006; wesentlich erw" & _
        "eitert im April/Juni 2006"
        '
        'Form3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 398)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.Text = "Hilfe und Erläuterungen"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
