Public Class Form1

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie die Initialisierung nach dem Aufruf von InitializeComponent() hinzu.

    End Sub

    'es folgen verschiedene für die Anzeige notwendige Variablen
    Dim waag As Integer                 'Abstand Start/Zielpos. waagerecht
    Dim senk As Integer                 'Abstand Start/Zielpos. senkrecht
    Dim schrGr As Integer               'Schriftgröße Festzahlen
    Dim schrKl As Integer               'Sschriftgröße variable Zahlen
    Dim randLi As Integer               '(Rand links) linke Startposition
    Dim randOb As Integer               '(Rand oben) obere Startposition
    Dim randX As Integer                '(Rand l.)   Pos. innerhalb des Feldes
    Dim diffX As Integer                'Abstand innerhalb des Feldes waag.
    Dim diffY As Integer                'Abstand innerhalb des Feldes senk.
    Dim posX As Integer                 'Pos. innerhalb des Felds zum Eingeben
    Dim breit As Integer                'Breite des Felds zum Eingeben
    Dim posY As Integer                 'Pos. innerhalb des Felds zum Eingeben
    Dim hoch As Integer                 'Höhe des Felds zum Eingeben
    Dim graph As Graphics
    Dim loes(80) As Integer             'erkannter fester Wert des Feldes
    Dim fix(80) As Boolean              'ob der Wert fixiert ist (sonst: Rechnergener.)
    ''' <summary>
    ''' Bit d-1 stands for digit d. Example: 5 excludes 1 and 3.
    ''' </summary>
    Dim aus(80) As Integer              'für jede Stelle Bitmaske ausgeschl. Werte
    ''' <summary>
    ''' Meaningful only for empty cells; 0 means nothing found.
    ''' </summary>
    Dim bek(80) As Integer              'durch eine Lösungstechn. erkannter fester Wert
    Dim aktDatei As String              'Name der aktuell geladenen Sudoku-Datei
    ''' <summary>
    ''' One 81-character string per puzzle; zero length when nothing is loaded.
    ''' </summary>
    Dim aufgaben() As String            'aus der Datei gelesene Aufgabenstellung
    ''' <summary>
    ''' One rating per entry of aufgaben, at the same index.
    ''' </summary>
    Dim schwierk() As Schwierigkeit     'die Schwierigkeit der Aufgabe
    ''' <summary>
    ''' Counts from 1; the index into aufgaben is aufgNr - 1.
    ''' </summary>
    Dim aufgNr As Integer               'lfd.Nummer der aktuell angezeigten Aufg.
    Dim drAusw As DruckAusw             'Auswahl anzeige oder Datei
    Dim druckLfd As Integer             'lfd. Aufgabe der akt. ausgegeb. Datei(gebeng)
    Dim druckAnz As Integer             'Anzahl der zu druckenden Aufgaben
    Dim titel As String = "Sudoku"      '"Sudoku"
    Dim letztSpeicher As String = ""

    ''' <summary>
    ''' Relative paths resolve against the current directory, which need not be the program folder
    ''' that btnLaden searches.
    ''' </summary>
    Dim erzeugGemein As String = ".\Gemeinsam.sdu"
    Dim erzeugTrivial As String = ".\Trivial.sdu"
    Dim erzeugLeicht As String = ".\Leicht.sdu"
    Dim erzeugSchwer As String = ".\Schwer.sdu"
    Dim erzeugMod As ErzeugModus = ErzeugModus.gemein
    ''' <summary>
    ''' Bit set of the file classes in separate mode: 1 trivial, 2 easy, 4 hard; 7 means all three.
    ''' </summary>
    Dim erzeugSchwier1 As Integer = 7   'Aufzählung der Schwierigkeitsgerade
    Dim erzeugSchwier2 As Integer = 1   '(mit 'wahr' geprüft nach verschiedenen
    '                                    Techniken, sonst nach der Schwierigkeit)
    Dim erzeugStartwert As Integer = 1
    Dim erzeugZufall As Boolean = False
    ''' <summary>
    ''' Cleared by the stop button and on close; Erzeugen checks it in its loops.
    ''' </summary>
    Dim erzeugLaeuft As Boolean

    ''' <summary>
    ''' beginn means idle or a short solve, laenger means past six seconds with the abort offered,
    ''' and abbruch means an abort was requested.
    ''' </summary>
    Dim loesLaeuft As LoesungLaeuft     'gibt an, bis welchem Punkt das Lösen läuft

    Dim druckSchwierigk As Schwierigkeit 'ermittelte Schwierigkeit bei Druck d. Anz.

    Public Enum LoesUmfang
        trivial
        leicht
        komplett
    End Enum

    Public Enum Schwierigkeit
        trivial
        leicht
        schwer
        fehler
        ablauf
        mehrd
    End Enum

    ''' <summary>
    ''' fertig means all cells filled, aender candidates narrowed, fehler a contradiction or no
    ''' solution, ablauf a time limit or an abort, sonst not finished, and mehrd more than one
    ''' solution.
    ''' </summary>
    Public Enum Ergebnis
        fertig
        aender
        fehler
        ablauf
        sonst
        mehrd
    End Enum

    Public Enum ErzeugModus
        gemein
        separat
        anzeig
    End Enum

    Public Enum DruckAusw
        anzeige
        datei
    End Enum

    Public Enum LoesungLaeuft 'Für das Abbrechen einer Lösungsentwickl.
        beginn
        laenger
        abbruch
    End Enum

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for dialogs such as the file and print
    ''' dialogs.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Berechnung des pro Feld verfügbaren Platzes
        waag = CInt(Math.Floor(Panel1.Width / 9))
        Panel1.Width = 9 * waag + 1
        senk = CInt(Math.Floor(Panel1.Height / 9))
        Panel1.Height = 9 * senk + 1
        'alle weiteren Variablen müssen hiervon abgeleitet werden
        schrGr = 16             'Schriftgröße Festzahlen
        schrKl = 8              'Sschriftgröße variable Zahlen
        randLi = 11             '(Rand links) linke Startposition
        randOb = 5              '(Rand oben) obere Startposition
        randX = 8               '(Rand l.)   Pos. innerhalb des Feldes
        diffX = 7               'Abstand innerhalb des Feldes waag.
        diffY = 11              'Abstand innerhalb des Feldes senk.
        posX = 11               'Pos. innerhalb des Felds zum Eingeben
        posY = 3                'Pos. innerhalb des Felds zum Eingeben
        breit = 4               'Breite des Felds zum Eingeben
        hoch = 7                'Höhe des Felds zum Eingeben

        'hier wird das Grafikobjekt gebildet, auf welchem die Zahlen gezeichnet werden
        'Der konkrete Ansprechpartner im Programm ist das Panel
        graph = Panel1.CreateGraphics

        ' A zero-length array, so aufgaben.Length can be tested before any file is read.
        ReDim aufgaben(-1)
        aktDatei = ""           'Wenn noch keine Datei geladen ist
        erzeugLaeuft = False    'Wenn der Erzeugungsprozess unterbrochen wurde
        loesLaeuft = LoesungLaeuft.beginn

        'diese beiden Parameterwerte sind spez. für die VB.NET-Version wichtig
        Dim CommLines() As String = System.Environment.GetCommandLineArgs
        Dim str As String = ""
        ' Element 0 is the program itself; element 1 is an optional puzzle file to open at start.
        ' A name that does not exist is ignored.
        If CommLines.Length > 1 Then str = CommLines(1)
        If str.Length > 0 Then
            Dim fileinfo1 As New System.IO.FileInfo(str)
            If Not fileinfo1.Exists Then str = ""
        End If
        If str.Length > 0 Then
            ' The title shows only the file name; without a backslash the whole argument is used.
            Dim p As Integer = str.LastIndexOf("\"c)
            If p >= 0 Then
                aktDatei = str.Substring(p + 1)
            Else
                aktDatei = str
            End If
            DateiLesen(str)
            If aufgaben.Length > 0 Then
                aufgNr = 1
                Anzeigen()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every repaint clears and redraws the whole board.
    ''' </summary>
    Private Sub Form1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint, Panel1.Paint
        graph.Clear(SystemColors.Control)
        RahmenDarstellen()
        Festzahlen()
        VariableZahlen()
    End Sub

    Public Sub RahmenDarstellen()
        'Zeichnung des Spielfelds
        Dim l1 As Integer = waag * 0
        Dim o1 As Integer = senk * 0
        Dim l2 As Integer = waag * 1
        Dim o2 As Integer = senk * 1
        Dim l3 As Integer = waag * 2
        Dim o3 As Integer = senk * 2
        Dim l4 As Integer = waag * 3
        Dim o4 As Integer = senk * 3
        Dim l5 As Integer = waag * 4
        Dim o5 As Integer = senk * 4
        Dim l6 As Integer = waag * 5
        Dim o6 As Integer = senk * 5
        Dim l7 As Integer = waag * 6
        Dim o7 As Integer = senk * 6
        Dim l8 As Integer = waag * 7
        Dim o8 As Integer = senk * 7
        Dim l9 As Integer = waag * 8
        Dim o9 As Integer = senk * 8
        Dim l10 As Integer = waag * 9
        Dim o10 As Integer = senk * 9

        Dim stift As New Pen(Color.Blue)
        Dim pinsel As SolidBrush
        pinsel = New SolidBrush(Color.Beige)
        ' Blocks 0, 2, 4, 6 and 8 (the corners and the centre) get a beige background.
        graph.FillRectangle(pinsel, l1, o1, l4 - l1, o4 - o1)
        graph.FillRectangle(pinsel, l7, o1, l10 - l7, o4 - o1)
        graph.FillRectangle(pinsel, l4, o4, l7 - l4, o7 - o4)
        graph.FillRectangle(pinsel, l1, o7, l4 - l1, o10 - o7)
        graph.FillRectangle(pinsel, l7, o7, l10 - l7, o10 - o7)

        graph.DrawLine(stift, l1, o1, l1, o10)
        graph.DrawLine(stift, l2, o1, l2, o10)
        graph.DrawLine(stift, l3, o1, l3, o10)
        graph.DrawLine(stift, l4, o1, l4, o10)
        graph.DrawLine(stift, l5, o1, l5, o10)
        graph.DrawLine(stift, l6, o1, l6, o10)
        graph.DrawLine(stift, l7, o1, l7, o10)
        graph.DrawLine(stift, l8, o1, l8, o10)
        graph.DrawLine(stift, l9, o1, l9, o10)
        graph.DrawLine(stift, l10, o1, l10, o10)

        graph.DrawLine(stift, l1, o1, l10, o1)
        graph.DrawLine(stift, l1, o2, l10, o2)
        graph.DrawLine(stift, l1, o3, l10, o3)
        graph.DrawLine(stift, l1, o4, l10, o4)
        graph.DrawLine(stift, l1, o5, l10, o5)
        graph.DrawLine(stift, l1, o6, l10, o6)
        graph.DrawLine(stift, l1, o7, l10, o7)
        graph.DrawLine(stift, l1, o8, l10, o8)
        graph.DrawLine(stift, l1, o9, l10, o9)
        graph.DrawLine(stift, l1, o10, l10, o10)
        stift.Dispose()
        pinsel.Dispose()
    End Sub

    Public Sub Festzahlen()
        Dim pinsel As SolidBrush
        Dim font As New Font(FontFamily.GenericSansSerif, schrGr, FontStyle.Bold)

        Dim lfd As Integer
        For lfd = 0 To 80
            If loes(lfd) > 0 Then
                ' Given values are drawn blue; entered and solved values black.
                If fix(lfd) = False Then pinsel = New SolidBrush(Color.Black) _
                        Else pinsel = New SolidBrush(Color.Blue)
                Dim l1 As Integer = lfd Mod 9
                l1 = l1 * waag + randLi
                Dim o1 As Integer = CInt(Math.Floor(lfd / 9))
                o1 = o1 * senk + randOb
                graph.DrawString(loes(lfd).ToString, font, pinsel, l1, o1)
                pinsel.Dispose()
            End If
        Next lfd
        font.Dispose()
    End Sub

    ''' <summary>
    ''' Empty cells show their candidates in a 3 x 3 pattern, excluded ones as "-" and the one a
    ''' technique found in bold. With assistance off, all nine digits are drawn. Example: digit 5 of
    ''' cell 0 is drawn at x = 8 + 7 = 15, y = 11.
    ''' </summary>
    Public Sub VariableZahlen()
        Dim pinsel = New SolidBrush(Color.Black)
        Dim lfd, z As Integer
        Dim zahl(9) As Boolean

        Dim fontNormal As New Font(FontFamily.GenericSansSerif, _
            schrKl, FontStyle.Regular)
        Dim fontBold As New Font(FontFamily.GenericSansSerif, _
            schrKl, FontStyle.Bold)

        For lfd = 0 To 80
            If loes(lfd) = 0 Then
                If chk00Einschr.Checked = True Then
                    'jedoch im Feld noch mögl. Zahlen einzeichnen
                    zahl = offeneZiffern(lfd, loes)
                End If
                If chk00Einschr.Checked = False Then
                    For z = 1 To 9
                        zahl(z) = True
                    Next z
                End If
                Dim l1 As Integer = (lfd Mod 9) * waag + randX
                Dim o1 As Integer = Math.Floor(lfd / 9) * senk
                For z = 1 To 9
                    If zahl(z) Then
                        If bitGesetzt(aus(lfd), z) Then
                            graph.DrawString("-", fontNormal, pinsel, l1, o1)
                        Else
                            If bek(lfd) = z Then
                                graph.DrawString(z.ToString, fontBold, pinsel, l1, o1)
                            Else
                                graph.DrawString(z.ToString, fontNormal, pinsel, l1, o1)
                            End If
                        End If
                    End If
                    l1 = l1 + diffX
                    ' Wraps to the next row of the pattern after digits 3 and 6.
                    If z = 3 Or z = 6 Then
                        l1 = (lfd Mod 9) * waag + randX
                        o1 = o1 + diffY
                    End If
                Next z
            End If
        Next lfd
        pinsel.Dispose()
        fontNormal.Dispose()
        fontBold.Dispose()
    End Sub

    ''' <summary>
    ''' Returns a Boolean(9) with entry 0 unused; entry d is True when d appears nowhere in index's
    ''' row, column or block. The cell itself is counted too, so a filled cell reports its own value
    ''' as taken.
    ''' </summary>
    Public Function offeneZiffern(ByVal index As Integer, ByVal geloest() As Integer) As Boolean()
        Dim lz As Integer = 0       'lfd.Zähler der Matrix-Prüfung
        Dim anfang As Integer = 0   'Index eines Matrix-Feldes
        Dim ziffer(9) As Boolean
        For lz = 1 To 9
            ziffer(lz) = True
        Next lz
        'Waagerechte
        anfang = Int(index / 9) * 9
        For lz = 0 To 8
            If geloest(anfang + lz) > 0 Then ziffer(geloest(anfang + lz)) = False
        Next lz
        'Senkrechte
        anfang = index Mod 9
        For lz = 0 To 8
            Dim feld As Integer = anfang + 9 * lz
            If geloest(feld) > 0 Then ziffer(geloest(feld)) = False
        Next lz
        'Block
        anfang = Int(index / 27) * 27
        Dim i As Integer = index Mod 9
        i = Int(i / 3) * 3
        anfang = anfang + i
        For lz = 0 To 8
            If geloest(anfang) > 0 Then ziffer(geloest(anfang)) = False
            anfang = anfang + 1
            If lz = 2 Or lz = 5 Then anfang = anfang + 6
        Next lz
        Return ziffer
    End Function

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
              Handles Panel1.MouseDown

        Dim button As MouseButtons = e.Button
        ' With assistance on, right clicks are ignored, so exclusions can be toggled only while it
        ' is off.
        If button = MouseButtons.Right AndAlso chk00Einschr.Checked = True Then
            Exit Sub
        End If
        Dim index As Integer
        Dim ziff(9) As Boolean
        Dim xpos As Integer = e.X Mod waag
        Dim ypos As Integer = e.Y Mod senk

        ' Clicks within a few pixels of a grid line hit no cell.
        If xpos < 4 Then Exit Sub
        If ypos < 2 Then Exit Sub
        If xpos > waag - 4 Then Exit Sub
        If ypos > senk - 2 Then Exit Sub

        'Berechnung des Indexes des Feldes
        index = CInt(Math.Floor(e.X / waag) + Math.Floor(e.Y / senk) * 9)

        'Programmende, wenn entweder Feld ohne Ges. fixiert und gel. Zahl vorh.
        'oder Lösung kommt
        If fix(index) = True Then Exit Sub
        If loes(index) > 0 And button = MouseButtons.Right Then Exit Sub

        ' A click that is not a right click clears a non-fixed filled cell and stops there. With
        ' assistance on, found values and exclusions are dropped and the techniques run again, so
        ' nothing that followed from the cleared value stays.
        If loes(index) > 0 Then
            loes(index) = 0
            If chk00Einschr.Checked Then bekWerteZurueck() : loesTechnAnwenden()
            schalterAktivieren()
            Invalidate()
            Exit Sub
        End If

        'Ermittlung, welche Zahl gesetzt werden soll
        Dim xvar As Integer = 0
        Dim yvar As Integer = 0
        Dim auswahl As Integer = 0

        ' Hit boxes of the 3 x 3 candidate pattern: x from 11 to 15, 18 to 22 or 25 to 29, and y
        ' from 3 to 10, 14 to 21 or 25 to 32, inside the cell. A click between boxes selects
        ' nothing.
        If xpos >= posX + 0 * diffX And xpos <= posX + 0 * diffX + breit _
            Then xvar = 1
        If xpos >= posX + 1 * diffX And xpos <= posX + 1 * diffX + breit _
            Then xvar = 2
        If xpos >= posX + 2 * diffX And xpos <= posX + 2 * diffX + breit _
            Then xvar = 3

        If ypos >= posY + 0 * diffY And ypos <= posY + 0 * diffY + hoch _
            Then yvar = 1
        If ypos >= posY + 1 * diffY And ypos <= posY + 1 * diffY + hoch _
            Then yvar = 2
        If ypos >= posY + 2 * diffY And ypos <= posY + 2 * diffY + hoch _
            Then yvar = 3

        ziff = offeneZiffern(index, loes)
        ' Example: middle row, right column gives 3 * 1 + 3 = 6.
        auswahl = 3 * (yvar - 1) + xvar
        If xvar > 0 And yvar > 0 Then
            If button = MouseButtons.Left Then
                'feststehender Wert gesetzt
                'Beim Aufruf von offeneZiffern ist das einzusetzende Element noch vorh.
                'daher darf hier die Kontrolle erst später (nach dem Aufruf) erfolgen
                If ziff(auswahl) = True Then
                    loes(index) = auswahl
                Else
                    Beep()
                    Dim sBox As New SoundClass
                    sBox.Warnung()
                End If
            End If
            If button = MouseButtons.Right Then
                'auszuschließender Wert gewählt
                If bitGesetzt(aus(index), auswahl) Then
                    aus(index) = bitEntf(aus(index), auswahl)
                Else
                    aus(index) = bitSetzen(aus(index), auswahl)
                End If
            End If
        End If
        loesTechnAnwenden()
        schalterAktivieren()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Recomputes the hints for the display. sucheZahlen joins the fixed and entered values with
    ''' those found by the techniques. Each pass rebuilds varZahlen from sucheZahlen and the
    ''' exclusions in aus, then runs the selected techniques in order. The first technique that
    ''' changes something sets bReset; the rest of the pass is skipped and the pass starts over, so
    ''' later techniques always see the effects of earlier ones. Each restart either fills a cell or
    ''' removes a candidate still present in varZahlen, and neither is ever undone, so the loop
    ''' ends.
    ''' </summary>
    Public Sub loesTechnAnwenden()

        ' Skipped while a generation runs, and when assistance is off.
        If erzeugLaeuft Then Exit Sub
        If chk00Einschr.Checked = False Then Exit Sub

        Cursor = Cursors.WaitCursor
        sperren(True)
        btnErzeug.Enabled = False

        'Für die Berechnung enthält sucheZahlen nur die bereits erkannten Werte
        'bReset bestimmt, ob vorher gew. bek()-Werte rückgängig gemacht w.
        Dim bReset As Boolean = True
        Dim sucheZahlen() As Integer = New Integer(80) {}
        Dim idx As Integer
        For idx = 0 To 80
            If loes(idx) > 0 Then
                sucheZahlen(idx) = loes(idx)
            Else
                If bek(idx) > 0 Then
                    sucheZahlen(idx) = bek(idx)
                Else
                    sucheZahlen(idx) = 0
                End If
            End If
        Next idx
        'Die offenen Ziffern werden dann mit den notierten Bitmasken gewonnen
        Dim varZahlen(80) As Integer
        Dim ziffBit() As Boolean = New Boolean(9) {}
        Dim einzelwert As Integer = 0
        Dim maske As Integer = 0
        Do While bReset
            bReset = False
            'Anw. der Ausschlussmasken: varZahlen enthält die verbleibenden Möglichk.
            For idx = 0 To 80
                'Bei vorhandenen Festzahlen wird die Suchzahl nicht weiter ausgew.
                If sucheZahlen(idx) > 0 Then
                    varZahlen(idx) = 0
                Else
                    ziffBit = offeneZiffern(idx, sucheZahlen)
                    varZahlen(idx) = ZahlAusBits(ziffBit)
                    maske = ausschlussMaske(idx)
                    varZahlen(idx) = varZahlen(idx) And maske
                End If
            Next
            'Naked single: Feld, in welchem nur noch ein Wert mögl. ist
            If chk01NakSing.Checked Then
                For idx = 0 To 80
                    If bReset Then Exit For
                    If sucheZahlen(idx) = 0 Then
                        ziffBit = offeneZiffern(idx, sucheZahlen)
                        einzelwert = Einzig(ziffBit)
                        If einzelwert > 0 Then
                            bek(idx) = einzelwert
                            sucheZahlen(idx) = einzelwert
                            bReset = True
                        End If
                    End If
                Next
            End If
            'Hidden single: Feld, in welchem nur noch ein Wert mögl. ist
            If chk02HiSing.Checked Then
                For idx = 0 To 80
                    If bReset Then Exit For
                    If sucheZahlen(idx) = 0 Then
                        einzelwert = Einmalig(idx, varZahlen)
                        If einzelwert > 0 Then
                            bek(idx) = einzelwert
                            sucheZahlen(idx) = einzelwert
                            bReset = True
                        End If
                    End If
                Next
            End If
            'Block-Spalte-Zeile: in einem Block nur noch eine Spalte/Zeile nach
            'Ausschluss möglich. In der anderen Richtung schließt das einen Wert aus.
            If chk03BlZlSp.Checked Then
                For idx = 0 To 80
                    If bReset Then Exit For
                    ' BlockSpZl returns an Integer; -1 converts to True.
                    bReset = BlockSpZl(idx, varZahlen, sucheZahlen, True)
                    If bReset = False Then
                        bReset = BlockSpZl(idx, varZahlen, sucheZahlen, False)
                    End If
                Next
            End If
            'Block-Block: über zwei nebeneinanderliegende Blöcke werden Ausschlüsse ermittelt
            If chk04BlBl.Checked Then
                Dim blockHor As Integer
                Dim blockVert As Integer
                Dim pruefNr As Integer
                Dim blNr, bl1, bl2 As Integer
                For blNr = 0 To 2
                    If bReset Then Exit For
                    For blockHor = 0 To 2
                        If bReset Then Exit For
                        For blockVert = 0 To 2
                            If bReset Then Exit For
                            For pruefNr = 1 To 9
                                If bReset Then Exit For
                                ' Each pair of blocks in band blNr, side by side (3 * blNr +
                                ' position), then the pair in stack blNr (blNr + 3 * position).
                                ' Example: blNr 1 with positions 0 and 2 checks blocks 3 and 5,
                                ' then blocks 1 and 7.
                                If blockVert > blockHor Then
                                    bl1 = 3 * blNr + blockHor
                                    bl2 = 3 * blNr + blockVert
                                    bReset = BlockBlock(bl1, bl2, pruefNr, varZahlen, sucheZahlen, True)
                                End If
                                If bReset Then Exit For
                                If blockVert > blockHor Then
                                    bl1 = blNr + 3 * blockHor
                                    bl2 = blNr + 3 * blockVert
                                    bReset = BlockBlock(bl1, bl2, pruefNr, varZahlen, sucheZahlen, False)
                                End If
                            Next
                        Next
                    Next
                Next
            End If
            'Naked Pairs 
            If chk05NakPairs.Checked Then
                For idx = 0 To 8
                    If bReset Then Exit For
                    bReset = NakedPairs(idx, "z", varZahlen, sucheZahlen)
                Next idx
                For idx = 0 To 8
                    If bReset Then Exit For
                    bReset = NakedPairs(idx, "s", varZahlen, sucheZahlen)
                Next idx
                Dim ix1 As Integer
                ' Top-left fields of the blocks: 0, 3, 6, 27, 30, 33, 54, 57, 60.
                For idx = 0 To 6 Step 3
                    If bReset Then Exit For
                    For ix1 = 0 To 6 Step 3
                        If bReset Then Exit For
                        bReset = NakedPairs(idx * 9 + ix1, "b", varZahlen, sucheZahlen)
                    Next
                Next
            End If
            If chk06HiTrip.Checked Then
                For idx = 0 To 8
                    If bReset Then Exit For
                    bReset = HiddenTriples(idx, "z", varZahlen, sucheZahlen)
                Next idx
                For idx = 0 To 8
                    If bReset Then Exit For
                    bReset = HiddenTriples(idx, "s", varZahlen, sucheZahlen)
                Next idx
                Dim ix1 As Integer
                For idx = 0 To 6 Step 3
                    If bReset Then Exit For
                    For ix1 = 0 To 6 Step 3
                        If bReset Then Exit For
                        bReset = HiddenTriples(idx * 9 + ix1, "b", varZahlen, sucheZahlen)
                    Next
                Next
            End If
            'X-Wing-Verfahren
            If chk07XWing.Checked Then
                For idx = 0 To 8
                    If bReset Then Exit For
                    For idx2 As Integer = idx + 1 To 8
                        If bReset Then Exit For
                        For pruefnr As Integer = 1 To 9
                            If bReset Then Exit For
                            bReset = XWing(idx, idx2, pruefnr, varZahlen, sucheZahlen, True)
                            If bReset Then Exit For
                            bReset = XWing(idx, idx2, pruefnr, varZahlen, sucheZahlen, False)
                        Next
                    Next
                Next
            End If
            'Swordfish
            If chk08SwFish.Checked Then
                For idx = 0 To 8
                    If bReset Then Exit For
                    For idx2 As Integer = idx + 1 To 8
                        If bReset Then Exit For
                        For idx3 As Integer = idx2 + 1 To 8
                            If bReset Then Exit For
                            For pruefnr As Integer = 1 To 9
                                If bReset Then Exit For
                                bReset = SwordFish(idx, idx2, idx3, pruefnr, varZahlen, sucheZahlen, True)
                                If bReset Then Exit For
                                bReset = SwordFish(idx, idx2, idx3, pruefnr, varZahlen, sucheZahlen, False)
                            Next
                        Next
                    Next
                Next
            End If
        Loop
        Cursor = Cursors.Default
        sperren(False)
        btnErzeug.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables buttons from the board content. Fixing needs non-fixed values, resetting needs those
    ''' plus fixed ones, and clearing needs any filled cell. Saving and printing need something
    ''' fixed; printing also stays available while a file is loaded.
    ''' </summary>
    Public Sub schalterAktivieren()
        Dim idx As Integer
        Dim fixDa As Boolean = False
        Dim loesDa As Boolean = False
        Dim loeschDa As Boolean = False
        For idx = 0 To 80
            If fix(idx) = True Then
                fixDa = True
            End If
            If loes(idx) > 0 Then
                loesDa = True
            End If
            If loes(idx) > 0 And fix(idx) = False Then
                loeschDa = True
            End If
        Next idx
        btnFix.Enabled = False
        btnAnfang.Enabled = False
        btnNeu.Enabled = False
        If loeschDa = True Then btnFix.Enabled = True
        If loeschDa = True And fixDa = True Then btnAnfang.Enabled = True
        If loesDa = True Then btnNeu.Enabled = True

        btnSpeichern.Enabled = False
        btnDruck.Enabled = False
        If fixDa Then btnSpeichern.Enabled = True
        If fixDa Then btnDruck.Enabled = True
        'entgegen dem sonstigen Kontrollverhalten für das Drucken der
        'gesamten Datei (unabhängig von vorh. Anzeige)
        If aufgaben IsNot Nothing AndAlso _
            aufgaben.Length > 0 Then btnDruck.Enabled = True
    End Sub

    Private Sub btnErlaeut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErlaeut.Click
        Dim frm3 As New Form3
        frm3.Show()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles MyBase.KeyDown
        ' The form sees these keys even while a control has focus, because KeyPreview is set in
        ' the designer.
        If e.KeyCode = Keys.Escape Then Close()
        ' Unter Mono löst F1 kein HelpRequested aus; e.Handled verhindert unter Windows ein zweites.
        If e.KeyCode = Keys.F1 Then e.Handled = True : OnHelpRequested(New HelpEventArgs(MousePosition))
        'Die folgenden Dingen sollten nur ablaufen, wenn die in e.Key* gemeinten
        'Aktivitäten tatsächlich noch zugelassen sind
        If e.KeyCode = Keys.F2 AndAlso btnAnfang.Enabled = True Then btnAnfang_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F4 AndAlso btnNeu.Enabled = True Then btnNeu_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F5 AndAlso btnLaden.Enabled = True Then btnLaden_Click(Nothing, Nothing)
        If e.KeyCode = Keys.F6 AndAlso btnLaden.Enabled = True Then Inkrementieren()
        If e.KeyCode = Keys.F8 AndAlso btnLoesen.Enabled = True Then btnLoesen_Click(Nothing, Nothing)
    End Sub

    Private Sub Form1_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Panel1.HelpRequested, MyBase.HelpRequested
        Dim frm3 As New Form3
        frm3.Show()
        hlpevent.Handled = True
    End Sub

    ''' <summary>
    ''' Every filled cell becomes a given and every empty one a free cell; found values and
    ''' exclusions stay.
    ''' </summary>
    Private Sub btnFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFix.Click
        Dim lfd As Integer
        For lfd = 0 To 80
            If loes(lfd) > 0 Then fix(lfd) = True _
            Else fix(lfd) = False
        Next lfd
        schalterAktivieren()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Returns to the givens. Entries, found values and all exclusions, including those set by
    ''' hand, are dropped before the techniques run again.
    ''' </summary>
    Private Sub btnAnfang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnfang.Click
        Dim i As Integer
        For i = 0 To 80
            If fix(i) = False Then loes(i) = 0
            aus(i) = 0
            bek(i) = 0
        Next
        loesTechnAnwenden()
        schalterAktivieren()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Also forgets the loaded file, so printing a file is no longer offered.
    ''' </summary>
    Private Sub btnNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeu.Click
        Dim i As Integer
        For i = 0 To 80
            loes(i) = 0
            fix(i) = False
            bek(i) = 0
            aus(i) = 0
        Next
        Text = titel
        ReDim aufgaben(-1)
        aktDatei = ""
        schalterAktivieren()
        Invalidate()
    End Sub

    Private Sub btnLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLaden.Click
        Dim Dateiname As String

        Dim strPfad As String = Application.StartupPath
        ' Dir only tests whether any .sdu file exists in the program folder.
        Dateiname = Dir(strPfad & "\*.sdu")
        If Dateiname = "" Then
            Dim strMsg As String = "Im Programmstartverzeichnis ist keine Sudoku-Datei "
            strMsg &= "vorhanden. Soll stattdessen das (einzige) im "
            strMsg &= "Programm vorgegebene Beispiel geladen werden?"
            Dim nFrage As Integer = MsgBox(strMsg, _
                MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If nFrage = MsgBoxResult.Yes Then
                festesBeispiel()
                Exit Sub
            End If
        End If

        OpenFileDialog1.InitialDirectory = strPfad
        OpenFileDialog1.FileName = "*.sdu"
        OpenFileDialog1.ShowReadOnly = False
        OpenFileDialog1.CheckFileExists = True
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        ' On cancel, the puzzle chooser for the file already loaded is still offered; it appears
        ' only with more than one puzzle.
        If result <> DialogResult.OK Then Inkrementieren() : Exit Sub
        Dateiname = OpenFileDialog1.FileName

        ' Without a backslash LastIndexOf gives -1, and Substring(0) then keeps the whole name.
        Dim p As Integer = Dateiname.LastIndexOf("\"c)
        aktDatei = Dateiname.Substring(p + 1)
        Cursor = Cursors.WaitCursor
        DateiLesen(Dateiname) 'bildet den Aufgaben-Array
        Cursor = Cursors.Default

        If aufgaben.Length = 0 Then
            MsgBox("Die Datei enthält keine gültigen Sudoku-Aufgabenstellungen")
        Else
            aufgNr = 1
            If aufgaben.Length = 1 Then Anzeigen()
            Inkrementieren()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a puzzle number from 1 to the count; with one puzzle or none, nothing
    ''' happens.
    ''' </summary>
    Public Sub Inkrementieren()
        If aufgaben.Length <= 1 Then Exit Sub
        Dim frm2 As New Form2
        frm2.UpDown1.Maximum = aufgaben.Length
        frm2.UpDown1.Value = aufgNr
        Dim result As DialogResult = frm2.ShowDialog
        If result = DialogResult.OK Then
            aufgNr = frm2.UpDown1.Value
            Anzeigen()
        End If
        Invalidate()
    End Sub

    ''' <summary>
    ''' Uses file number 1, like the other file routines here, so they must not run interleaved.
    ''' Only lines of exactly 81 characters that start with a space or a digit count as puzzles. The
    ''' header lines this program writes start with a letter and are skipped.
    ''' </summary>
    Public Sub DateiLesen(ByVal dateiname As String)
        ReDim aufgaben(-1)
        FileOpen(1, dateiname, OpenMode.Input)
        Do While Not EOF(1)
            Dim str As String = LineInput(1)
            If Len(str) = 81 Then
                Dim anfang As String = str.Substring(0, 1)
                If anfang = " " Or (anfang >= "0" And anfang <= "9") Then
                    Dim idx As Integer = aufgaben.Length
                    ReDim Preserve aufgaben(idx)
                    aufgaben(idx) = str
                End If
            End If
        Loop
        FileClose(1)

        Dim x As Integer
        Dim w As Integer = aufgaben.Length
        ' schwierk keeps at least one element, even for an empty file.
        If w = 0 Then w = 1
        ReDim schwierk(w - 1)
        For x = 0 To aufgaben.Length - 1
            schwierk(x) = SchwierigkeitErmitteln(aufgaben(x))
        Next x
    End Sub

    ''' <summary>
    ''' Rates by increasing effort. DetermLoes changes verfueg and gewaehlt in place, so the easy
    ''' run continues from where the trivial run stopped, and Probieren continues from there. The
    ''' last step gives up after 5 seconds, so each puzzle that needs guessing can add up to five
    ''' seconds when a file is loaded.
    ''' </summary>
    Public Function SchwierigkeitErmitteln(ByVal aufgabe As String) As Schwierigkeit
        Dim verfueg(80) As Integer
        Dim gewaehlt(80) As Integer
        Dim loesungt As Ergebnis
        Dim loesungl As Ergebnis
        Dim loesungs As Ergebnis
        Dim schwierigk As Schwierigkeit
        gewaehlt = AufgabeStringZuArray(aufgabe)
        Dim idx As Integer
        For idx = 0 To 80
            ' 511 is 2 ^ 9 - 1: all nine candidates are open.
            If gewaehlt(idx) = 0 Then verfueg(idx) = 511 'oder allgem. 2 hoch 9-1
            If gewaehlt(idx) <> 0 Then verfueg(idx) = 0
        Next
        loesungt = DetermLoes(verfueg, gewaehlt, False)
        loesungl = DetermLoes(verfueg, gewaehlt, True)
        If loesungt = Ergebnis.fertig Then
            schwierigk = Schwierigkeit.trivial
        ElseIf loesungt = Ergebnis.fehler Then 'Fehler
            schwierigk = Schwierigkeit.fehler
        ElseIf loesungl = Ergebnis.fertig Then
            schwierigk = Schwierigkeit.leicht
        ElseIf loesungl = Ergebnis.fehler Then 'Fehler
            schwierigk = Schwierigkeit.fehler
        Else
            loesungs = Probieren(verfueg, gewaehlt, 5)
            If loesungs = Ergebnis.fertig Then
                schwierigk = Schwierigkeit.schwer
            ElseIf loesungs = Ergebnis.fehler Then 'Fehler
                schwierigk = Schwierigkeit.fehler
            ElseIf loesungs = Ergebnis.mehrd Then 'Fehler
                schwierigk = Schwierigkeit.mehrd
            Else
                schwierigk = Schwierigkeit.ablauf
            End If
        End If
        Return schwierigk
    End Function

    Private Sub chk00Einschr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk00Einschr.CheckedChanged
        Dim zustand As Boolean = chk00Einschr.Checked
        chk01NakSing.Enabled = zustand
        chk02HiSing.Enabled = zustand
        chk03BlZlSp.Enabled = zustand
        chk04BlBl.Enabled = zustand
        chk05NakPairs.Enabled = zustand
        chk06HiTrip.Enabled = zustand
        chk07XWing.Enabled = zustand
        chk08SwFish.Enabled = zustand
        ' Old found values and exclusions are cleared before the techniques run again, so nothing
        ' from a switched-off technique remains.
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk01NakSing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk01NakSing.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk02HiSing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk02HiSing.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk03BlZlSp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk03BlZlSp.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk04BlBl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk04BlBl.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk05NakPairs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk05NakPairs.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk06HiTrip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk06HiTrip.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk07XWing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk07XWing.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    Private Sub chk08SwFish_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk08SwFish.CheckedChanged
        bekWerteZurueck()
        loesTechnAnwenden()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Also drops exclusions set by hand.
    ''' </summary>
    Public Sub bekWerteZurueck()
        Dim idx As Integer
        For idx = 0 To 80
            bek(idx) = 0
            aus(idx) = 0
        Next idx
    End Sub

    ''' <summary>
    ''' aufgNr counts from 1.
    ''' </summary>
    Public Sub Anzeigen()
        Dim str1 As String
        Dim stelle As Integer
        Dim aufg As String = aufgaben(aufgNr - 1)   'der Array bginnt bei Null, die Aufgabe-Nr. bei Eins
        Dim schwierigk As Schwierigkeit = schwierk(aufgNr - 1)
        Dim str As String = New String(" "c, 8)
        Text = titel & str & aktDatei & " - " & aufgNr
        Text = Text & " (" & SchwierigkText(schwierigk) & ")"

        For stelle = 0 To 80
            str = Mid(aufg, stelle + 1, 1)
            ' Any character other than 1 to 9 is an empty cell.
            If str >= "1" And str <= "9" Then
                loes(stelle) = Val(str)
                fix(stelle) = True
            Else
                loes(stelle) = 0
                fix(stelle) = False
            End If
        Next
        'Zunächst Prüfung der Anzeige auf Richtigkeit
        str1 = "N"
        Dim ziffer(9) As Boolean
        For stelle = 0 To 80
            Dim soll As Integer = loes(stelle)
            If soll > 0 Then
                ' The value is lifted first because offeneZiffern also counts the cell itself. If
                ' the value is still taken, a peer holds the same value.
                loes(stelle) = 0
                ziffer = offeneZiffern(stelle, loes)
                Dim i As Integer
                For i = 9 To 1 Step -1
                    If ziffer(i) = False And i = soll Then str1 = "J"
                Next i
                loes(stelle) = soll
            End If
        Next stelle
        If str1 = "J" Then MsgBox("Die Daten sind fehlerhaft")

        bekWerteZurueck()
        loesTechnAnwenden()
        schalterAktivieren()
    End Sub

    ''' <summary>
    ''' Clears the board first, then sets the givens of the built-in puzzle.
    ''' </summary>
    Public Sub festesBeispiel()
        btnNeu_Click(Nothing, Nothing)
        loes(0) = 4
        loes(4) = 9
        loes(7) = 8
        loes(12) = 5
        loes(15) = 7
        loes(18) = 6
        loes(19) = 2
        loes(20) = 3
        loes(21) = 7
        loes(25) = 4
        loes(28) = 4
        loes(29) = 9
        loes(34) = 7
        loes(35) = 3
        loes(45) = 7
        loes(46) = 6
        loes(51) = 9
        loes(52) = 2
        loes(55) = 3
        loes(59) = 2
        loes(60) = 4
        loes(61) = 1
        loes(62) = 5
        loes(65) = 2
        loes(68) = 6
        loes(73) = 1
        loes(76) = 5
        loes(80) = 7
        Dim idx As Integer
        For idx = 0 To 80
            If loes(idx) > 0 Then fix(idx) = True
        Next
        Text = titel 'Das Titelbild wird in den Demofall auf Sudoku zurückgesetzt
        schalterAktivieren()
        Invalidate()
    End Sub

    Private Sub btnLoesen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoesen.Click
        Dim loesung As Ergebnis
        Dim gewaehlt(80) As Integer
        Dim verfueg(80) As Integer
        Dim umfang As LoesUmfang
        ' A click while a long solve is running only requests the abort. Probieren sees it during
        ' its DoEvents and returns ablauf.
        If loesLaeuft = LoesungLaeuft.laenger Then
            loesLaeuft = LoesungLaeuft.abbruch
            Exit Sub
        End If

        'Festlegung des Lösungs-Umfangs
        Cursor = Cursors.WaitCursor
        sperren(True)
        sperrCheck(True)
        Invalidate()
        ' Lets the disabled controls and the wait cursor show before the solver blocks.
        Application.DoEvents()

        If rdTrivial.Checked = True Then umfang = LoesUmfang.trivial
        If rdLeicht.Checked = True Then umfang = LoesUmfang.leicht
        If rdKompl.Checked = True Then umfang = LoesUmfang.komplett

        Dim idx As Integer
        For idx = 0 To 80
            gewaehlt(idx) = loes(idx)
            If gewaehlt(idx) = 0 Then verfueg(idx) = 511
            If gewaehlt(idx) <> 0 Then verfueg(idx) = 0
        Next
        'PRÜFEN, ob alle Felder geloest sind   (oder als Anfangswert Festzahlen sind)
        If umfang = LoesUmfang.trivial Then loesung = DetermLoes(verfueg, gewaehlt, False)
        If umfang = LoesUmfang.leicht Then loesung = DetermLoes(verfueg, gewaehlt, True)
        ' No time limit here; after six seconds Probieren offers the abort button.
        If umfang = LoesUmfang.komplett Then loesung = Probieren(verfueg, gewaehlt, 0)
        ' Probieren ran longer than six seconds, so the button caption and the status text are
        ' restored.
        If loesLaeuft <> LoesungLaeuft.beginn Then
            '50k haben nicht ausgereicht. Erst auf Nachfrage wird weitergesucht.  
            '(ansonsten soll der lösungsvers. ohne zeitliche Begrenzung ablaufen)
            btnLoesen.Cursor = Cursors.Default
            loesLaeuft = LoesungLaeuft.beginn
            btnLoesen.Text = "lösen (F8)"
            StatusBar1.Text = ""
            Invalidate()
        End If

        'Rückschreiben der gelösten Aufgabe in das normale Lösungsfeld
        For idx = 0 To 80
            If gewaehlt(idx) > 0 Then loes(idx) = gewaehlt(idx)
        Next

        Cursor = Cursors.Default
        sperren(False)
        sperrCheck(False)
        Invalidate()
        If loesung = Ergebnis.fehler Then
            MsgBox("Problemstellung ist fehlerhaft")
        End If
        If loesung = Ergebnis.mehrd Then
            MsgBox("Problemstellung ist mehrdeutig")
        End If
        If loesung = Ergebnis.ablauf Then
            MsgBox("Lösungsversuch abgebrochen")
        End If

        Invalidate()
    End Sub

    ''' <summary>
    ''' Applies naked singles, and with loesUmf also hidden singles, until nothing changes. verfueg
    ''' holds one candidate mask per cell, with bit d-1 for digit d and 0 for a filled cell; geloest
    ''' holds the values. Both arrays change in place, because ByVal array parameters still share
    ''' their elements with the caller. Returns fertig when all 81 cells are filled, fehler when a
    ''' cell loses its last candidate, and sonst otherwise.
    ''' </summary>
    Public Function DetermLoes(ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal loesUmf As Boolean) As Ergebnis
        Dim resultat As Ergebnis = Ergebnis.sonst
        Dim erg1 As Ergebnis
        Dim idx As Integer
        Dim aenderung As Boolean = True
        Dim einzelwert As Integer
        Do While aenderung
            aenderung = False
            erg1 = Ergebnis.sonst
            ' Removes from each open cell every candidate already placed among its peers.
            For idx = 0 To 80
                If verfueg(idx) <> 0 Then
                    erg1 = Einschraenk(idx, verfueg, geloest)
                    If erg1 = Ergebnis.fehler Then Exit For
                    If erg1 = Ergebnis.aender Then aenderung = True
                End If
            Next
            If erg1 = Ergebnis.fehler Then
                resultat = Ergebnis.fehler
                Exit Do
            End If

            'Die nachstehenden Lösungssuchschritte (single) gelten sowohl für trivial, als auch leicht
            'naked single gleiche Anweisung statt z.B. IF verfueg(idx) BitGesetzt ...
            For idx = 0 To 80
                If aenderung = True Then Exit For
                If verfueg(idx) <> 0 Then
                    einzelwert = Einzig(verfueg(idx))
                    If einzelwert > 0 Then
                        geloest(idx) = einzelwert
                        verfueg(idx) = 0
                        aenderung = True
                    End If
                End If
            Next
            'hidden single
            For idx = 0 To 80
                If aenderung = True Then Exit For
                ' Hidden singles belong only to the easy level; the trivial level stops at naked
                ' singles.
                If loesUmf = False Then Exit For     'wenn lediglich trivial gel. soll.
                ' Einmalig returns 0 for a filled cell, because its mask is 0.
                einzelwert = Einmalig(idx, verfueg)
                If einzelwert > 0 Then
                    geloest(idx) = einzelwert
                    verfueg(idx) = 0
                    aenderung = True
                End If
            Next
        Loop
        'PRÜFEN, ob alle Felder geloest sind   (oder als Anfangswert Festzahlen sind)
        If resultat <> Ergebnis.fehler Then
            For idx = 0 To 80
                If geloest(idx) = 0 Then Exit For
            Next
            ' idx is 81 here only when the loop ran through without finding an empty cell.
            If idx <= 80 Then resultat = Ergebnis.sonst
            If idx > 80 Then resultat = Ergebnis.fertig
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' Works on a copy, so the caller's gewaehlt stays unchanged and only the result counts.
    ''' </summary>
    Public Function LoesVersuch(ByVal gewaehlt() As Integer, ByVal ablaufzeit As Integer) As Ergebnis
        Dim kopie(80) As Integer
        Dim erg As Ergebnis
        Dim idx As Integer
        Dim verfueg(80) As Integer
        For idx = 0 To 80
            kopie(idx) = gewaehlt(idx)
            If gewaehlt(idx) = 0 Then verfueg(idx) = 511
            If gewaehlt(idx) <> 0 Then verfueg(idx) = 0
        Next
        erg = Probieren(verfueg, kopie, ablaufzeit)
        Return erg
    End Function

    ''' <summary>
    ''' Depth-first search over guesses. Level ebene of verfstack holds the candidate masks, and
    ''' level ebene of feststehstack holds the placed values. felder, anz and lfd hold the guessed cell,
    ''' its candidate count and the candidate now being tried. The search stops at the second
    ''' solution, so it can tell a unique puzzle from an ambiguous one. An ablaufzeit above 0 is a
    ''' limit in seconds; 0 means no limit, with an abort offered after six seconds.
    ''' </summary>
    Public Function Probieren(ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal ablaufzeit As Integer) As Ergebnis
        Dim erg As Ergebnis
        Dim idx As Integer
        Dim merkfeld() As Integer = New Integer() {}
        Dim merkwert() As Integer = New Integer() {}
        Dim schon_mehrd As Boolean = False
        Dim datumvergl As DateTime = Date.Now()
        Dim statustext As String
        Dim idx1 As Integer
        Dim wert As Integer
        ' Each level below 0 adds one guessed cell, so the depth is bounded by the number of empty
        ' cells.
        Dim verfstack(80)() As Integer
        Dim feststehstack(80)() As Integer

        Dim ebene As Integer
        Dim felder() As Integer
        Dim anz() As Integer
        Dim lfd() As Integer
        For idx = 0 To 80
            verfstack(idx) = New Integer(80) {}
            feststehstack(idx) = New Integer(80) {}
        Next

        ebene = 0
        ReDim felder(ebene)
        ReDim anz(ebene)
        ReDim lfd(ebene)

        For idx = 0 To 80
            verfstack(ebene)(idx) = verfueg(idx)
            feststehstack(ebene)(idx) = geloest(idx)
        Next

        'Schleife mit Zufallsfestlegung im Verlauf, falls herauszufinden, ob
        'eine Aufgabe- mehrdeutig ist. Ansonsten wird die Schleife beim ersten
        'Wert auf 'mehrdeutig' beendet, die restl. Iteration geht aber schnell.
        datumvergl = Date.Now()

        ' Each pass solves the top level as far as singles reach, then records a solution,
        ' backtracks or opens a deeper level.
        Do While True
            If ablaufzeit > 0 Then
                ' The deadline counts from the start of the search. When it runs out the result is
                ' ablauf, and verfueg and geloest stay as they were passed in.
                If DateTime.Compare(Date.Now(), datumvergl.AddSeconds(ablaufzeit)) > 0 Then
                    erg = Ergebnis.ablauf : GoTo ml_e
                End If
            End If
            If ablaufzeit = 0 Then
                If loesLaeuft = LoesungLaeuft.beginn Then
                    ' After six seconds without a limit, the solve button is re-enabled as
                    ' "abbrechen" (sperren had disabled it), so a click can reach btnLoesen_Click
                    ' during the DoEvents below.
                    If DateTime.Compare(Date.Now(), datumvergl.AddSeconds(6)) > 0 Then
                        loesLaeuft = LoesungLaeuft.laenger
                        btnLoesen.Enabled = True
                        btnLoesen.Cursor = Cursors.Arrow
                        btnLoesen.Text = "abbrechen"
                    End If
                End If
                If loesLaeuft = LoesungLaeuft.laenger Then
                    'Fall kann auftreten, wenn die obigen Ansätze nicht zur
                    'Lösung führen und man auf das Risiko auch noch vorbereitet ist.
                    statustext = "Lösungsversuch dauert länger: "
                    For idx = 0 To 80
                        statustext = statustext & feststehstack(ebene)(idx)
                    Next
                    StatusBar1.Text = statustext
                    ' DoEvents lets that click run btnLoesen_Click, which only sets loesLaeuft to
                    ' abbruch; the next pass sees this and leaves with ablauf.
                    Application.DoEvents()
                End If
                If loesLaeuft = LoesungLaeuft.abbruch Then
                    erg = Ergebnis.ablauf : GoTo ml_e
                End If
            End If

            ' DetermLoes works in place on the top level, so that level now holds every value that
            ' follows from its guesses.
            erg = DetermLoes(verfstack(ebene), feststehstack(ebene), True)
            If erg = Ergebnis.fertig Then
                ' merkfeld is filled only by the first solution, so a second fertig means the
                ' puzzle has more than one solution.
                If merkfeld.Length > 0 Then
                    schon_mehrd = True
                    Exit Do
                Else
                    ' felder.Length - 1 is at least 0, so merkfeld always gets at least one
                    ' element. A solution found without any guess therefore still marks merkfeld
                    ' as found.
                    ReDim merkfeld(felder.Length - 1)
                    ReDim merkwert(felder.Length - 1)
                    For idx = 0 To felder.Length - 1
                        merkfeld(idx) = felder(idx)
                        idx1 = felder(idx)
                        merkwert(idx) = feststehstack(ebene)(idx1)
                    Next idx
                End If
            End If

            If erg = Ergebnis.fehler Or erg = Ergebnis.fertig Then
                'Fehlersucher beenden, wenn alle Möglichkeiten ausprobiert sind
                'oder sonst die erste Markierung nicht mehr rücksetzen.
                Do While lfd(ebene) >= anz(ebene)
                    ebene = ebene - 1
                    If ebene < 1 Then Exit Do
                Loop
                If ebene < 1 Then Exit Do

                ' The level is rebuilt from its parent before the next candidate goes in, so
                ' values derived from the previous candidate are dropped.
                For idx = 0 To 80
                    verfstack(ebene)(idx) = verfstack(ebene - 1)(idx)
                    feststehstack(ebene)(idx) = feststehstack(ebene - 1)(idx)
                Next
                lfd(ebene) = lfd(ebene) + 1
                idx = felder(ebene)
                idx1 = lfd(ebene)
                ' After the copy this is the parent's mask for the guessed cell, and LfdBit picks
                ' its lfd-th set bit. Example: mask 274 (digits 2, 5, 9) with lfd 2 gives 5.
                wert = verfstack(ebene)(idx)
                verfstack(ebene)(idx) = 0
                feststehstack(ebene)(idx) = LfdBit(wert, idx1)
            End If
            If erg = Ergebnis.sonst Then
                'eine weitere Ebene wird für mehrfache Lösungswege geschaffen
                'Zugeh. Variable müssen dafür ebenfalls hochgesetzt werden
                ebene = ebene + 1
                ReDim Preserve felder(ebene)
                ReDim Preserve anz(ebene)
                ReDim Preserve lfd(ebene)

                For idx = 0 To 80
                    verfstack(ebene)(idx) = verfstack(ebene - 1)(idx)
                    feststehstack(ebene)(idx) = feststehstack(ebene - 1)(idx)
                Next
                For idx = 0 To 80
                    'Ermittlung erstes nichtfestes Element, bei dem mehrere Möglichkeiten bestehen
                    If feststehstack(ebene)(idx) = 0 Then Exit For
                Next
                'Vorsichtshalber idx hier noch nicht auf 1 setzen !
                wert = verfstack(ebene)(idx)
                felder(ebene) = idx
                anz(ebene) = AnzahlBits(wert)
                lfd(ebene) = 1
                verfstack(ebene)(idx) = 0
                feststehstack(ebene)(idx) = LfdBit(wert, 1)
            End If
        Loop
        ' Unique solution: the recorded guesses are replayed on level 0, DetermLoes fills in the
        ' rest, and the result is copied into the caller's arrays.
        If schon_mehrd = False And merkfeld.Length > 0 Then
            'Überschreibung des ersten möglichen Wertes auf die Lösung
            'Danach: soweit wie sicher möglich lösen
            For idx = 1 To merkfeld.Length - 1
                idx1 = merkfeld(idx)
                wert = merkwert(idx)
                verfstack(0)(idx1) = 0
                feststehstack(0)(idx1) = wert
            Next idx
            DetermLoes(verfstack(0), feststehstack(0), True)
            For idx = 0 To 80
                verfueg(idx) = verfstack(0)(idx)
                geloest(idx) = feststehstack(0)(idx)
            Next
            erg = Ergebnis.fertig
        End If
        ' The search ran out without any solution. The ablauf exits jump to ml_e past these lines.
        If merkfeld.Length = 0 Then erg = Ergebnis.fehler
        If schon_mehrd = True Then erg = Ergebnis.mehrd
ml_e:
        Return erg
    End Function

    ''' <summary>
    ''' Removes from verfueg(index) each candidate already placed among the peers in geloest.
    ''' Returns aender when something was removed, and fehler as soon as the mask reaches 0, that
    ''' is, when the cell has no value left.
    ''' </summary>
    Public Function Einschraenk(ByVal index As Integer, ByVal verfueg() As Integer, ByVal geloest() As Integer) As Ergebnis
        Dim resultat As Ergebnis
        Dim idx As Integer
        Dim mglZiffer(9) As Boolean
        Dim prubit As Integer

        resultat = Ergebnis.sonst
        mglZiffer = offeneZiffern(index, geloest)

        For idx = 1 To 9
            If bitGesetzt(verfueg(index), idx) = True Then
                If mglZiffer(idx) = False Then
                    resultat = Ergebnis.aender
                    prubit = 2 ^ (idx - 1)
                    verfueg(index) = verfueg(index) - prubit
                    If verfueg(index) = 0 Then
                        resultat = Ergebnis.fehler
                        Exit For
                    End If
                End If
            End If
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Example: digits 1 and 4 open give 1 + 8 = 9.
    ''' </summary>
    Public Function ZahlAusBits(ByVal offen() As Boolean) As Integer
        Dim idx As Integer
        Dim zahl As Integer = 0
        Dim addwert As Integer
        For idx = 1 To 9
            If offen(idx) = True Then
                addwert = 2 ^ (idx - 1)
                zahl = zahl + addwert
            End If
        Next idx
        Return zahl
    End Function

    ''' <summary>
    ''' Mask of the digits not excluded in aus. Example: aus 5 (digits 1 and 3 excluded) gives 506.
    ''' </summary>
    Public Function ausschlussMaske(ByVal index As Integer) As Integer
        Dim idx As Integer
        Dim zahl As Integer = 0
        For idx = 1 To 9
            If bitGesetzt(aus(index), idx) = False Then
                zahl = zahl + 2 ^ (idx - 1)
            End If
        Next
        Return zahl
    End Function

    ''' <summary>
    ''' Digit for a mask with exactly one bit set, else 0. Example: 16 gives 5; 18 and 0 give 0.
    ''' </summary>
    Public Function Einzig(ByVal wert As Integer) As Integer
        Dim lfd, resultat As Integer
        resultat = 0
        For lfd = 1 To 9
            If wert = 2 ^ (lfd - 1) Then
                resultat = lfd
            End If
        Next lfd
        Return resultat
    End Function

    ''' <summary>
    ''' Digit when exactly one entry from 1 to 9 is True, else 0; entry 0 is ignored.
    ''' </summary>
    Public Function Einzig(ByVal offen() As Boolean) As Integer
        Dim gefunden As Boolean = False
        Dim idx As Integer
        Dim resultat As Integer = 0
        For idx = 1 To 9
            If offen(idx) = True And gefunden = True Then
                resultat = 0 : Exit For
            End If
            If offen(idx) = True Then resultat = idx : gefunden = True
        Next idx
        Return resultat
    End Function

    ''' <summary>
    ''' Returns the first candidate of index that no other open cell of its row has, else of its
    ''' column, else of its block. Returns 0 when there is none or when the cell is filled. Filled
    ''' peers (mask 0) are skipped, so values already placed must have been removed from the masks
    ''' beforehand.
    ''' </summary>
    Public Function Einmalig(ByVal index As Integer, ByVal verfueg() As Integer) As Integer 'Hidden Single
        Dim kopfIndex As Integer
        Dim lz, lz1, i As Integer
        Dim nurEinmal As Boolean
        If verfueg(index) = 0 Then Exit Function

        For i = 1 To 9
            If bitGesetzt(verfueg(index), i) = True Then
                'Prüfung in Waagerechte
                kopfIndex = Int(index / 9) * 9
                nurEinmal = True
                For lz = 0 To 8
                    If kopfIndex + lz <> index And verfueg(kopfIndex + lz) <> 0 Then
                        If bitGesetzt(verfueg(kopfIndex + lz), i) = True Then
                            nurEinmal = False : Exit For
                        End If
                    End If
                Next lz
                If nurEinmal = True Then Return i

            End If
        Next i
        For i = 1 To 9
            If bitGesetzt(verfueg(index), i) = True Then
                'Prüfung in Senkrechte
                kopfIndex = index Mod 9
                nurEinmal = True
                For lz = 0 To 8
                    If kopfIndex + 9 * lz <> index And verfueg(kopfIndex + 9 * lz) <> 0 Then
                        If bitGesetzt(verfueg(kopfIndex + 9 * lz), i) = True Then
                            nurEinmal = False : Exit For
                        End If
                    End If
                Next lz
                If nurEinmal = True Then Return i
            End If
        Next i
        'Prüfung im Block
        For i = 1 To 9
            If bitGesetzt(verfueg(index), i) = True Then
                kopfIndex = Int(index / 27) * 27
                lz1 = index Mod 9
                lz1 = Int(lz1 / 3) * 3
                kopfIndex = kopfIndex + lz1
                nurEinmal = True
                For lz = 0 To 8
                    If kopfIndex <> index And verfueg(kopfIndex) <> 0 Then
                        If bitGesetzt(verfueg(kopfIndex), i) = True Then
                            nurEinmal = False : Exit For
                        End If
                    End If
                    kopfIndex = kopfIndex + 1
                    If lz = 2 Or lz = 5 Then kopfIndex = kopfIndex + 6
                Next lz
                If nurEinmal = True Then Return i
            End If

        Next i
        Return 0
    End Function

    Public Function HiddenSingle(ByVal index As Integer, ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal waagr As Boolean) As Integer
        Dim aufAusschluss() As Integer = New Integer(8) {}
        Dim varNr As Integer = 0
        Dim resultat As Integer = 0

        'Felder (Feldnummern) des Blocks, in welchem das zugeh. Element liegt
        aufAusschluss = blFeldNrErmitt(index)
        'Fortgesetzte Eliminierung der offenen Ziffern im Block, wenn vollst. Verfahren ausgew.
        Dim lage() As Integer = New Integer(6) {}
        lage = blZeilSpaltErmitt(index)
        Dim aktuelleZeile As Integer = lage(0)
        Dim ersteZeile As Integer = lage(1)
        Dim zweiteZeile As Integer = lage(2)
        Dim aktuelleSpalte As Integer = lage(3)
        Dim ersteSpalte As Integer = lage(4)
        Dim zweiteSpalte As Integer = lage(5)

        'Prüfung in Zeile
        Dim idx, varIdx As Integer
        If waagr Then
            'Wenn festes Feld (unwahrscheinlich), tue es nichts
            varIdx = 9 * aktuelleZeile + ersteSpalte
            If verfueg(varIdx) <> 0 Then Exit Function
            varIdx = 9 * aktuelleZeile + zweiteSpalte
            If verfueg(varIdx) <> 0 Then Exit Function

            For idx = 1 To 9
                Dim istImBlockAktuellerZeile As Boolean = False
                Dim istImBlockLetzterZeile As Boolean = False
                For varIdx = ersteZeile * 9 To ersteZeile * 9 + 8
                    If geloest(varIdx) = idx Then istImBlockAktuellerZeile = True
                Next
                For varIdx = zweiteZeile * 9 To zweiteZeile * 9 + 8
                    If geloest(varIdx) = idx Then istImBlockLetzterZeile = True
                Next
                For varNr = 0 To 8
                    'Es wird durchgegangen, ob das Element des aktuellen Blocks schon
                    'sicher vergeben ist und daher keine Aussagekraft hat
                    varIdx = aufAusschluss(varNr)
                    If geloest(varIdx) = idx Then
                        istImBlockAktuellerZeile = False
                        istImBlockLetzterZeile = False
                    End If
                Next
                If istImBlockAktuellerZeile And istImBlockLetzterZeile Then
                    resultat = idx : GoTo ml_end
                End If
            Next idx
        End If
        'Prüfung in Spalte
        If Not waagr Then
            varIdx = 9 * ersteZeile + aktuelleSpalte
            If verfueg(varIdx) <> 0 Then Exit Function
            varIdx = 9 * zweiteZeile + aktuelleSpalte
            If verfueg(varIdx) <> 0 Then Exit Function

            For idx = 1 To 9
                Dim istImBlockAktuellerSpalte As Boolean = False
                Dim istImBlockLetzterSpalte As Boolean = False
                For varIdx = ersteSpalte Mod 9 To (ersteSpalte Mod 9) + 72 Step 9
                    'Es wird geprüft, ob das aktuelle Element (probeweise)
                    'im betreffenden Block vergeben werden kann, also nicht schon festsitzt
                    If geloest(varIdx) = idx Then istImBlockAktuellerSpalte = True
                Next
                For varIdx = zweiteSpalte Mod 9 To (zweiteSpalte Mod 9) + 72 Step 9
                    If geloest(varIdx) = idx Then istImBlockLetzterSpalte = True
                Next
                For varNr = 0 To 8
                    varIdx = aufAusschluss(varNr)
                    If geloest(varIdx) = idx Then
                        istImBlockAktuellerSpalte = False
                        istImBlockLetzterSpalte = False
                    End If
                Next
                If istImBlockAktuellerSpalte And istImBlockLetzterSpalte Then
                    resultat = idx : Exit For
                End If
            Next idx
        End If
ml_end:
        Return resultat
    End Function

    ''' <summary>
    ''' Applies only when the four block cells outside the row and the column of index are all
    ''' filled. With waagr, a value placed in index's row outside the block can then sit, within the
    ''' block, only in index's column, so it is excluded from that column outside the block. Without
    ''' waagr, row and column swap roles. Returns -1 after the first exclusion, else 0; the caller
    ''' stores this in a Boolean, where -1 becomes True.
    ''' </summary>
    Public Function BlockSpZl(ByVal index As Integer, ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal waagr As Boolean) As Integer
        Dim lageBl() As Integer = New Integer(5) {}
        lageBl = blZeilSpaltErmitt(index)
        Dim aktuelleZeile As Integer = lageBl(0)
        Dim ersteZeile As Integer = lageBl(1)
        Dim zweiteZeile As Integer = lageBl(2)
        Dim aktuelleSpalte As Integer = lageBl(3)
        Dim ersteSpalte As Integer = lageBl(4)
        Dim zweiteSpalte As Integer = lageBl(5)
        Dim ansVglWerte(3) As Integer
        Dim idx As Integer
        Dim varIdx As Integer
        Dim varWert As Integer
        Dim resultat As Integer = 0
        'Es wird nur weiter geprüft, wenn alle 4 Werte der Ecken fest sind.
        varIdx = 9 * ersteZeile + ersteSpalte
        ansVglWerte(0) = geloest(varIdx)
        varIdx = 9 * ersteZeile + zweiteSpalte
        ansVglWerte(1) = geloest(varIdx)
        varIdx = 9 * zweiteZeile + ersteSpalte
        ansVglWerte(2) = geloest(varIdx)
        varIdx = 9 * zweiteZeile + zweiteSpalte
        ansVglWerte(3) = geloest(varIdx)
        For idx = 0 To 3
            If ansVglWerte(idx) = 0 Then Exit For
        Next
        If idx > 3 Then
            Dim abbruch As Boolean = False
            For idx = 1 To 9
                'Für jedes Element/Wert wird geprüft, ob alle Felder eines Blocks,
                'ausser jenem in der betreffenden Zeile/Spalte ausschließen.
                'und zwar in der einer Richtung. Außerdem muss in der anderen Richtung
                'das Fixelement (außerhalb des Blocks ausgeschl. werden.
                If abbruch = True Then Exit For

                Dim istFixVorhanden As Boolean = False 'true, wenn Zahl schon sicher is
                Dim istImBlockAusserBereich1 As Boolean = False
                Dim istInZweiterRichtung As Boolean = False

                For varIdx = 0 To 3
                    If ansVglWerte(varIdx) = idx Then istFixVorhanden = True
                Next
                'Beachte in der folgenden Anw.: Blöcke können waag/senkr.nebeneinander
                'liegen, also auch dieselbe Spalte oder Zeile haben.
                If waagr Then
                    For varIdx = aktuelleZeile * 9 To aktuelleZeile * 9 + 8
                        'varIdx als nächster Index, startend beim ersten Feld der Zeile
                        'z.B. (aktZeile=2) 18,19,20,21,22,23,24,25,26
                        If Not FeldImBlock(varIdx, index) AndAlso _
                           geloest(varIdx) = idx Then istImBlockAusserBereich1 = True
                        'Ermitt. waagerechte Positionen im Block in anderer Zeile
                    Next
                    For varIdx = aktuelleSpalte To aktuelleSpalte + 72 Step 9
                        'z.B. (aktuelleSpalte=1) 1,10,19,28,37,46,55,64,73
                        If Not FeldImBlock(varIdx, index) Then
                            varWert = verfueg(varIdx)
                            If bitGesetzt(varWert, idx) Then istInZweiterRichtung = True
                        End If
                        'Ermitt., ob in anderer Spalte möglicher Wert auftritt.
                        'Falls dort festes Feld vorhanden, tritt der Ausschluss gar nicht auf
                        'Falls nur möglicher Wert, hat der Prüfwert hier Aussagekraft
                    Next
                End If
                If Not waagr Then
                    For varIdx = aktuelleSpalte To aktuelleSpalte + 72 Step 9
                        'Ermitt. senkrechte Positionen im Block in anderer Zeile
                        'z.B. (aktuelleSpalte=2) 2,11,20,29,38,47,56,65,74
                        If Not FeldImBlock(varIdx, index) AndAlso _
                           geloest(varIdx) = idx Then istImBlockAusserBereich1 = True
                    Next
                    'z.B. (aktZeile=1) 9,10,11,12,13,14,15,16,17
                    For varIdx = aktuelleZeile * 9 To aktuelleZeile * 9 + 8
                        'Ermitt., ob es senkrechte Positionen im Block in anderer Spalte sind,
                        'für die der betr. Prüfwert noch möglich ist
                        If Not FeldImBlock(varIdx, index) Then
                            varWert = verfueg(varIdx)
                            If bitGesetzt(varWert, idx) Then istInZweiterRichtung = True
                        End If
                    Next
                End If
                ' istInZweiterRichtung ensures that the target line outside the block still holds
                ' this candidate, so an exclusion here always removes a live one.
                If istImBlockAusserBereich1 And istInZweiterRichtung And Not istFixVorhanden Then
                    'Ausschluss in einer Richtung ist sicher, also ist der Prüfwert
                    'in der anderen Richtung als mögl. Wert auszuschließen
                    'abbruch = true, wenn die Sache Aussagekraft hat.
                    abbruch = True
                    resultat = -1
                    BlockSpZlAus(index, idx, Not waagr)
                End If
            Next
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' True when index lies in the same block as bezug.
    ''' </summary>
    Public Function FeldImBlock(ByVal index As Integer, ByVal bezug As Integer) As Boolean
        'Bestimmung, ob Feld nicht in den Blocks ist, die für bezug ermittelt werden
        Dim eliminiert As Integer
        Dim aufAusschluss(8) As Integer
        aufAusschluss = blFeldNrErmitt(bezug)
        For eliminiert = 0 To 8
            If index = aufAusschluss(eliminiert) Then Exit For
        Next
        ' eliminiert is 9 after a full run without a match.
        If eliminiert <= 8 Then Return True
        If eliminiert > 8 Then Return False
    End Function

    ''' <summary>
    ''' Sets the exclusion bit for lfdwert in the whole row (waagr) or the whole column of index,
    ''' except the cells inside index's block.
    ''' </summary>
    Public Sub BlockSpZlAus(ByVal index As Integer, ByVal lfdwert As Integer, ByVal waagr As Boolean)
        Dim lageBl() As Integer = New Integer(5) {}
        Dim idx As Integer
        lageBl = blZeilSpaltErmitt(index)
        Dim aktuelleZeile As Integer = lageBl(0)
        Dim ersteZeile As Integer = lageBl(1)
        Dim zweiteZeile As Integer = lageBl(2)
        Dim aktuelleSpalte As Integer = lageBl(3)
        Dim ersteSpalte As Integer = lageBl(4)
        Dim zweiteSpalte As Integer = lageBl(5)

        'Jetzt Suche, welche Felder der Zeile oder Spalte auszuschließen sind
        If waagr = True Then 'dann können auf zeile Werte ausgeschlossen werden.
            'Block-Nr. ermitteln;  spezifizieren, welche Zeilen des Blocks anderen auszusch. Werte haben
            Dim bloc As Integer = Int(index / 9)
            For idx = bloc * 9 To bloc * 9 + 8
                If Not FeldImBlock(idx, index) Then aus(idx) = bitSetzen(aus(idx), lfdwert)
            Next
        End If
        If waagr = False Then 'dann können auf Spalte Werte ausgeschlossen werden
            Dim bloc As Integer = index Mod 9
            For idx = bloc To bloc + 72 Step 9
                If Not FeldImBlock(idx, index) Then aus(idx) = bitSetzen(aus(idx), lfdwert)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the nine field indices of index's block, row by row. The start is Int(index / 27) *
    ''' 27 plus Int((index Mod 9) / 3) * 3, and after every third field 6 is added to reach the next
    ''' row. Example: index 40 gives 30, 31, 32, 39, 40, 41, 48, 49, 50.
    ''' </summary>
    Public Function blFeldNrErmitt(ByVal index As Integer) As Integer()
        'Block: = enthält ersten Feldindex aller Felder des Blocks, in welchem index liegt
        Dim i As Integer = 0        'linker oberer Index des Blocks
        Dim linIndex As Integer = 0 'laufender Index des linken oberen Indexes des Blocks, der zuzuordnen ist
        Dim variIndex As Integer = 0
        Dim aufAusschluss(8) As Integer
        linIndex = Int(index / 27) * 27
        i = index Mod 9
        variIndex = Int(i / 3) * 3
        variIndex = linIndex + variIndex
        For i = 0 To 8
            aufAusschluss(i) = variIndex
            variIndex = variIndex + 1
            If i = 2 Or i = 5 Then variIndex = variIndex + 6
        Next i
        Return aufAusschluss
    End Function

    ''' <summary>
    ''' Returns six line numbers for index: (0) its row, (1) and (2) the block's other two rows, (3)
    ''' its column, (4) and (5) the block's other two columns. Example: index 40 gives 4, 3, 5, 4,
    ''' 3, 5.
    ''' </summary>
    Public Function blZeilSpaltErmitt(ByVal index As Integer) As Integer()
        'gefüllter Array, der die Zeile, Spalte, u. andere Zeile/Spalte übergibt
        Dim alleInd(8) As Integer
        Dim linIndex As Integer
        Dim anderZeil As Integer
        Dim lageBl(5) As Integer

        alleInd = blFeldNrErmitt(index)
        For linIndex = 0 To 8 'Zeile/Spalte der ind-Position bestimmen (ersten Wert setzen)
            If alleInd(linIndex) = index Then
                lageBl(0) = Int(index / 9)
                lageBl(3) = index Mod 9
            End If
        Next

        lageBl(1) = lageBl(0) 'Die weiteren Prüfungen, welch Start- und Zielzeile lauten,
        lageBl(2) = lageBl(0) 'bzw. welch Start- und Zielspalte lauten,
        lageBl(4) = lageBl(3) '(die Unterscheidungen diese/zweite Zeile/Spalte sind erst
        lageBl(5) = lageBl(3) 'bei der nächsten Prüfung zu treffen.
        For linIndex = 0 To 8 'Nun alle anderen Zeilen/Spalten des Blocks daraufhin anschauen, 
            'ob sie zu der bekannten Zeile/Spalte shiftfrei anders sind
            anderZeil = Int(alleInd(linIndex) / 9)
            ' Entry (1) takes the first other row met in block order; entry (2) ends as the
            ' remaining one. Columns follow the same rule.
            If anderZeil <> lageBl(0) And lageBl(0) = lageBl(1) Then lageBl(1) = anderZeil
            If anderZeil <> lageBl(0) And anderZeil <> lageBl(1) Then lageBl(2) = anderZeil
            anderZeil = alleInd(linIndex) Mod 9
            If anderZeil <> lageBl(3) And lageBl(3) = lageBl(4) Then lageBl(4) = anderZeil
            If anderZeil <> lageBl(3) And anderZeil <> lageBl(4) Then lageBl(5) = anderZeil
        Next
        Return lageBl
    End Function

    ''' <summary>
    ''' Block-block technique. ind1 and ind2 are block numbers 0 to 8, counted row by row, of two
    ''' blocks in the same band (waagr) or the same stack. For each block it collects the rows, or
    ''' columns, where pruefwert is still a candidate. If each block uses one or two of those lines
    ''' and together only two, pruefwert must lie in the remaining line of the third block, so it is
    ''' excluded from the other two lines there. Returns True only when a candidate still present in
    ''' verfueg was excluded.
    ''' </summary>
    Public Function BlockBlock(ByVal ind1 As Integer, ByVal ind2 As Integer, ByVal pruefwert As Integer, ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal waagr As Boolean) As Boolean
        Dim resultat As Boolean = False
        Dim aufAusschluss() As Integer = New Integer(8) {}
        Dim varNr, feldNr As Integer
        Dim aktblock, nachblock As Integer
        Dim gInErstz1Bl, gInErstz2Bl, gInErstz3Bl As Boolean
        Dim gInZweitz1Bl, gInZweitz2Bl, gInZweitz3Bl As Boolean
        gInErstz1Bl = False : gInErstz2Bl = False : gInErstz3Bl = False
        gInZweitz1Bl = False : gInZweitz2Bl = False : gInZweitz3Bl = False
        '1. Block eliminieren und Eingrenzeung bis zu 3x auf Prüfwert testen
        aktblock = FeldVonBlockNr(ind1)
        aufAusschluss = blFeldNrErmitt(aktblock)
        For varNr = 0 To 8
            feldNr = aufAusschluss(varNr)
            If bitGesetzt(verfueg(feldNr), pruefwert) Then
                If waagr And (Int(varNr / 3) = 0) Then gInErstz1Bl = True
                If waagr And (Int(varNr / 3) = 1) Then gInErstz2Bl = True
                If waagr And (Int(varNr / 3) = 2) Then gInErstz3Bl = True
                'varNr kommt in Schritten von (Int(int/3)=0, 1, 2 (so unten entsprechend)
                If Not waagr And varNr Mod 3 = 0 Then gInErstz1Bl = True
                If Not waagr And varNr Mod 3 = 1 Then gInErstz2Bl = True
                If Not waagr And varNr Mod 3 = 2 Then gInErstz3Bl = True
            End If
        Next
        '2. Block eliminieren und Eingrenzung bis zu 3x auf Prüfwert testen
        nachblock = FeldVonBlockNr(ind2)
        aufAusschluss = blFeldNrErmitt(nachblock)
        For varNr = 0 To 8
            feldNr = aufAusschluss(varNr)
            If bitGesetzt(verfueg(feldNr), pruefwert) Then
                If waagr And (Int(varNr / 3) = 0) Then gInZweitz1Bl = True
                If waagr And (Int(varNr / 3) = 1) Then gInZweitz2Bl = True
                If waagr And (Int(varNr / 3) = 2) Then gInZweitz3Bl = True
                If Not waagr And varNr Mod 3 = 0 Then gInZweitz1Bl = True
                If Not waagr And varNr Mod 3 = 1 Then gInZweitz2Bl = True
                If Not waagr And varNr Mod 3 = 2 Then gInZweitz3Bl = True
            End If
        Next
        'ba 2 Blöcken wird eine Zeile, Spalte als fix festgestellter Wert vurzugsweise
        'in einem Block vorhanden sein, im 2. Block ist er indes schon eliminiert
        Dim zaehl1, zaehl2 As Integer
        zaehl1 = 0 : zaehl2 = 0
        If gInErstz1Bl Then zaehl1 = zaehl1 + 1
        If gInErstz2Bl Then zaehl1 = zaehl1 + 1
        If gInErstz3Bl Then zaehl1 = zaehl1 + 1
        If gInZweitz1Bl Then zaehl2 = zaehl2 + 1
        If gInZweitz2Bl Then zaehl2 = zaehl2 + 1
        If gInZweitz3Bl Then zaehl2 = zaehl2 + 1
        ' A block that has the value in none or in all three lines gives no restriction.
        If zaehl1 = 0 Or zaehl1 = 3 Or zaehl2 = 0 Or zaehl2 = 3 Then Exit Function
        Dim zaehl3 As Integer
        zaehl1 = 0 : zaehl2 = 0 : zaehl3 = 0
        If gInErstz1Bl Then zaehl1 = zaehl1 + 1
        If gInErstz2Bl Then zaehl2 = zaehl2 + 1
        If gInErstz3Bl Then zaehl3 = zaehl3 + 1
        If gInZweitz1Bl Then zaehl1 = zaehl1 + 1
        If gInZweitz2Bl Then zaehl2 = zaehl2 + 1
        If gInZweitz3Bl Then zaehl3 = zaehl3 + 1
        If zaehl1 > 0 And zaehl2 > 0 And zaehl3 > 0 Then Exit Function 'keine Aussagekraft
        Dim block1 As Integer
        If zaehl1 > 0 And zaehl2 > 0 Then block1 = 0
        If zaehl1 > 0 And zaehl3 > 0 Then block1 = 1
        If zaehl2 > 0 And zaehl3 > 0 Then block1 = 2

        resultat = False
        'Nun Ausschlusstest; Je nach aktuellem Bezugswert aktblock/nachblock
        Dim idx1 As Integer
        Dim idx2 As Integer
        Dim varZahl As Integer
        For varNr = 0 To 2
            '1.ter Durchgang: ind1-Zeilen/Spalten in ind2-Block;
            '2.ter Durchgang: ind1-Zeile/Spalte in idn11-Block;
            '3.ter Durchgang: restl. Zeile/Spalte in ind2-Block;
            Dim aktuell As Boolean = False
            ' aktuell marks the free line, which is skipped. The other two lines are cleared
            ' outside both blocks, which leaves only the cells of the third block.
            If varNr = 0 And block1 = 2 Then aktuell = True
            If varNr = 1 And block1 = 1 Then aktuell = True
            If varNr = 2 And block1 = 0 Then aktuell = True
            If waagr Then
                idx1 = Int(aktblock / 9)
                idx1 = (idx1 + varNr) * 9    'Start der jeweiligen Zeile des 1.Blocks
                For idx2 = idx1 To idx1 + 8
                    If aktuell Then Exit For
                    'varNr zählt von 0 bis 2 => Blocknr. (waag) / 3 um umzurechnen ergibt Int():
                    'ein beliebiges Element eines Blocks wird übergeben, soll jedoch NICHT
                    'ausgeschlossen werden, wenn der Inhalt selber auch festgestellt wurde
                    'Beispiel für Blocks: 0, 1, 2: Element 3 wäre schon fest => nicht ausschließen
                    If Not FeldImBlock(idx2, aktblock) And Not FeldImBlock(idx2, nachblock) Then
                        varZahl = verfueg(idx2)
                        If bitGesetzt(varZahl, pruefwert) Then
                            resultat = True : aus(idx2) = bitSetzen(aus(idx2), pruefwert)
                        End If
                    End If
                Next
            End If
            If Not waagr Then
                idx1 = aktblock Mod 9
                idx1 = idx1 + varNr
                For idx2 = idx1 To idx1 + 72 Step 9
                    If aktuell Then Exit For
                    If Not FeldImBlock(idx2, aktblock) And Not FeldImBlock(idx2, nachblock) Then
                        varZahl = verfueg(idx2)
                        If bitGesetzt(varZahl, pruefwert) Then
                            resultat = True : aus(idx2) = bitSetzen(aus(idx2), pruefwert)
                        End If
                    End If
                Next
            End If
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Example: block 5 gives 1 * 27 + 2 * 3 = 33.
    ''' </summary>
    Public Function FeldVonBlockNr(ByVal block As Integer) As Integer
        'Funktionswert ist das erste Feld eines Blocks
        Dim blZeile As Integer = Int(block / 3)
        Dim blSpalte As Integer = block Mod 3
        Return blZeile * 27 + blSpalte * 3
    End Function

    ''' <summary>
    ''' Naked pair. A cell has exactly two candidates, and its mask occurs in exactly one later cell
    ''' of the same row "z", column "s" or block "b". index is the row or column number, or the
    ''' block's top-left field. Both digits are then excluded from cells with a different mask that
    ''' still hold one of them.
    ''' </summary>
    Public Function NakedPairs(ByVal index As Integer, ByVal art As String, ByVal verfueg() As Integer, ByVal geloest() As Integer) As Boolean
        'nur anzuwenden, wenn estgesetzt: mehrere leere Kästchen, von welchen
        '(nach Anwendung alle anderen Techniken) nur noch 2 offen sind.
        'und zwar die gleichen 2 Werte. Diese 2 Werte sind in anderen Kästchen
        'der Zeile, Spalte oder des Blocks auszuschließen.
        Dim resultat As Boolean
        Dim varZahl As Integer
        Dim gesAnz As Integer
        Dim alleInd(8) As Integer
        Dim varIdx As Integer
        Dim idx, idxvar As Integer

        If art = "b" Then alleInd = blFeldNrErmitt(index)
        resultat = False
        For idx = 0 To 8
            If resultat = True Then Exit For
            If art = "z" Then varIdx = index * 9 + idx
            If art = "s" Then varIdx = index + 9 * idx
            If art = "b" Then varIdx = alleInd(idx)
            varZahl = verfueg(varIdx)
            If AnzahlBits(varZahl) = 2 Then
                gesAnz = 1     'Wert weiterer Startanzahl mit vergl. Elementen
                For idxvar = idx + 1 To 8
                    'Nun muss jedes einzelne Kästchen des betr. Typs geprüft werden,
                    'ob der Ausschlusswert auch dort vorkommt und so ebenfalls mögl. ist
                    If art = "z" Then varIdx = index * 9 + idxvar
                    If art = "s" Then varIdx = index + 9 * idxvar
                    If art = "b" Then varIdx = alleInd(idxvar)
                    If verfueg(varIdx) = varZahl Then gesAnz = gesAnz + 1
                Next
                ' gesAnz also counts the first cell, so three identical pair masks give 3 and
                ' nothing is excluded.
                If gesAnz = 2 Then 'Wert Ausschluss notw.
                    Dim auszuschlpruef As Integer
                    For idxvar = 0 To 8  'jeweils außer am ausschl. Indexwert selbst
                        If art = "z" Then varIdx = index * 9 + idxvar
                        If art = "s" Then varIdx = index + 9 * idxvar
                        If art = "b" Then varIdx = alleInd(idxvar)
                        If verfueg(varIdx) <> varZahl Then
                            auszuschlpruef = verfueg(varIdx) And varZahl
                            'Falls die Elementmasken übereinstimmen,
                            'muss der Ausschluss vorgenommen werden
                            If auszuschlpruef <> 0 Then
                                resultat = True
                                aus(varIdx) = aus(varIdx) Or varZahl
                            End If
                        End If
                    Next
                End If
            End If
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Hidden triple, for every set of three digits (84 sets) in a row "z", a column "s" or a block
    ''' "b"; for "b", index is the block's top-left field. If the three digits are candidates in at
    ''' most three cells and each of them appears, those cells can hold nothing else, so their other
    ''' candidates are excluded. ausschlussDa requires at least one such other candidate, so True
    ''' always means a live exclusion.
    ''' </summary>
    Public Function HiddenTriples(ByVal index As Integer, ByVal art As String, ByVal verfueg() As Integer, ByVal geloest() As Integer) As Boolean
        'nur anzuw., wenn wenn mehrere leere Kästchen, die einzuschränken sind
        '(nach Anwendung alle anderen Techniken) bei 3 Kästchen genau 3 Zahlen
        'frei sind. Es deshalb auch in keinem der anderen Kästchen mögl. sind.
        '(bei 4 NakedPair und NakedTriples)
        Dim resultat As Boolean = False
        Dim idx1, idx2, idx3, lfd As Integer
        Dim tripelElem(2) As Integer
        Dim varIdx, varZahl, ausschlusspr, feldVarZahl As Integer
        Dim mgl1, mgl2, mgl3, treffer, ausschlussDa As Boolean
        Dim anzahl As Integer
        Dim alleInd(8) As Integer
        If art = "b" Then alleInd = blFeldNrErmitt(index)

        resultat = False
        For idx1 = 1 To 9
            If resultat = True Then Exit For
            For idx2 = idx1 + 1 To 9
                If resultat = True Then Exit For
                For idx3 = idx2 + 1 To 9
                    If resultat = True Then Exit For
                    varZahl = 0
                    varZahl = bitSetzen(varZahl, idx1)
                    varZahl = bitSetzen(varZahl, idx2)
                    varZahl = bitSetzen(varZahl, idx3)
                    ' Mask of the other six digits. Example: digits 1, 2, 3 give 7, which inverted
                    ' and cut to nine bits gives 504.
                    varZahl = Not varZahl
                    varZahl = varZahl And 511  'baut die in andere Tripel auszuschl. Zahlen auf
                    anzahl = 0
                    ausschlussDa = False
                    mgl1 = False : mgl2 = False : mgl3 = False 'erst anderer Wert geprüft ?
                    For lfd = 0 To 8
                        If art = "z" Then varIdx = index * 9 + lfd 'geht notw. von Block 1 aus
                        If art = "s" Then varIdx = index + 9 * lfd
                        If art = "b" Then varIdx = alleInd(lfd)
                        feldVarZahl = verfueg(varIdx)
                        treffer = False
                        If bitGesetzt(feldVarZahl, idx1) Then treffer = True : mgl1 = True
                        If bitGesetzt(feldVarZahl, idx2) Then treffer = True : mgl2 = True
                        If bitGesetzt(feldVarZahl, idx3) Then treffer = True : mgl3 = True

                        If treffer Then
                            ausschlusspr = feldVarZahl And varZahl
                            If ausschlusspr <> 0 Then ausschlussDa = True
                            If anzahl <= 2 Then tripelElem(anzahl) = varIdx
                            'wird bei einem 4. Wert gleich handeln
                            anzahl = anzahl + 1
                        End If
                    Next
                    treffer = True
                    If mgl1 = False Then treffer = False
                    If mgl2 = False Then treffer = False
                    If mgl3 = False Then treffer = False
                    If ausschlussDa = False Then treffer = False 'false, wenn kein Ausschluß
                    If anzahl > 0 And anzahl <= 3 And treffer Then
                        resultat = True
                        For lfd = 1 To anzahl
                            varIdx = tripelElem(lfd - 1)
                            feldVarZahl = verfueg(varIdx)
                            feldVarZahl = feldVarZahl And varZahl
                            aus(varIdx) = aus(varIdx) Or feldVarZahl
                        Next lfd
                    End If
                Next idx3
            Next idx2
        Next idx1
        Return resultat
    End Function

    ''' <summary>
    ''' X-wing. pruefwert is a candidate exactly twice in each of two rows (waagr) or columns, and
    ''' in the same two positions. It is then excluded from those two columns, or rows, outside the
    ''' pattern. stellex1 to stellex4 are field indices.
    ''' </summary>
    Public Function XWing(ByVal zeilspalt1 As Integer, ByVal zeilspalt2 As Integer, ByVal pruefwert As Integer, ByVal verfueg() As Integer, ByVal geloest() As Integer, ByVal waagr As Boolean) As Boolean
        'lfd Aufruf für alle Kombinationen zweier Zeilen oder Spalten und alle Werte
        Dim resultat As Boolean = False
        Dim enthalten1, enthalten2 As Integer
        Dim stellex1, stellex2, stellex3, stellex4 As Integer
        'Es wird nur geprüft, ob der betreffende Wert (pruefwert) vorhanden ist.
        'Festzahlen werden dabei außer Acht gelassen. Eine Festzahl schließt ja
        'die Möglichkeit des X-Wings nicht aus. Es könnte ja auch eine andere
        'Kombi noch weitere Vorteile bringen. Vor allem muss nur peinlichst
        'genau geprüft werden, daß die Festzahl nicht selber einer der Bestand-
        'teile des X-Wings sein könnte.
        'Da die Verwendung der x-Wings mit geprüften Festzahlen in der Hauptroutine
        'nur in den letzten schritten erfolgt, kommt es vermutlich auch nicht so
        'sehr darauf an, daß vor allem nur 2x2-Kombinationen geprüft werden.
        Dim idx As Integer
        Dim wert As Integer
        Dim varIdx As Integer
        enthalten1 = 0
        enthalten2 = 0
        For idx = 0 To 8
            If waagr Then
                varIdx = 9 * zeilspalt1 + idx
            Else
                varIdx = zeilspalt1 + 9 * idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                enthalten1 = enthalten1 + 1
                If enthalten1 = 1 Then stellex1 = varIdx
                If enthalten1 = 2 Then stellex2 = varIdx
            End If

            If waagr Then
                varIdx = 9 * zeilspalt2 + idx
            Else
                varIdx = zeilspalt2 + 9 * idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                enthalten2 = enthalten2 + 1
                If enthalten2 = 1 Then stellex3 = varIdx
                If enthalten2 = 2 Then stellex4 = varIdx
            End If
        Next
        Dim xwingAufbau As Boolean = False  'Gibt an, ob x-Wing formal trifft.
        If enthalten1 = 2 And enthalten2 = 2 Then
            xwingAufbau = True        'x-Wing-Aufbau ist feststellbar
            If waagr Then
                If stellex1 Mod 9 <> stellex3 Mod 9 Then xwingAufbau = False
                If stellex2 Mod 9 <> stellex4 Mod 9 Then xwingAufbau = False
            End If
            If Not waagr Then
                If Int(stellex1 / 9) <> Int(stellex3 / 9) Then xwingAufbau = False
                If Int(stellex2 / 9) <> Int(stellex4 / 9) Then xwingAufbau = False
            End If
        End If
        For idx = 0 To 8
            If Not xwingAufbau Then Exit For 'Formal wird x-Wing ausschluss nicht wirksam
            If waagr Then
                varIdx = stellex1 Mod 9 + 9 * idx
            Else
                varIdx = 9 * Int(stellex1 / 9) + idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                ' stellex1 and stellex3 are the pattern's own cells in this line.
                If varIdx <> stellex1 And varIdx <> stellex3 Then 'Das Teil könnte ja am ausschl. teilnehmen
                    resultat = True : aus(varIdx) = bitSetzen(aus(varIdx), pruefwert)
                End If
            End If
            If waagr Then
                varIdx = stellex2 Mod 9 + 9 * idx
            Else
                varIdx = 9 * Int(stellex2 / 9) + idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                If varIdx <> stellex2 And varIdx <> stellex4 Then 'Das Teil könnte ja am ausschl. teilnehmen
                    resultat = True : aus(varIdx) = bitSetzen(aus(varIdx), pruefwert)
                End If
            End If
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Swordfish. pruefwert is a candidate two or three times in each of three rows (waagr) or
    ''' columns, and all of them fall within the same three positions. It is then excluded from
    ''' those three columns, or rows, in every other line. ausschlPosn holds positions within the
    ''' line (0 to 8), not field indices.
    ''' </summary>
    Public Function SwordFish(ByVal zeilspalt1 As Integer, ByVal zeilspalt2 As Integer, _
            ByVal zeilspalt3 As Integer, ByVal pruefwert As Integer, ByVal verfueg() As _
            Integer, ByVal geloest() As Integer, ByVal waagr As Boolean) As Boolean
        Dim resultat As Boolean = False
        Dim enthalten1, enthalten2, enthalten3, zaehl As Integer
        Dim stellex1, stellex2, stellex3, stellex4, stellex5, stellex6 As Integer
        Dim stellex7, stellex8, stellex9, varIdx As Integer
        Dim wert As Integer
        Dim idx As Integer
        Dim ausschlPosn(2) As Integer
        Dim idxvar As Integer
        Dim fixd As Boolean

        enthalten1 = 0
        enthalten2 = 0
        enthalten3 = 0
        zaehl = 0
        stellex1 = -1
        stellex2 = -1
        stellex3 = -1
        stellex4 = -1
        stellex5 = -1
        stellex6 = -1
        stellex7 = -1
        stellex8 = -1
        stellex9 = -1
        ausschlPosn(0) = -1
        ausschlPosn(1) = -1
        ausschlPosn(2) = -1

        For idx = 0 To 8
            If waagr Then
                varIdx = 9 * zeilspalt1 + idx
            Else
                varIdx = zeilspalt1 + 9 * idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                fixd = False
                For idxvar = 0 To 2
                    If ausschlPosn(idxvar) = idx Then fixd = True
                Next
                'Posn3 wird belegt, wenn dort noch kein Wert erfasst worden ist & nicht oder
                'nicht als 3. Pos in den Tripletten vorhanden ist
                If Not fixd And zaehl <= 2 Then ausschlPosn(zaehl) = idx
                ' zaehl counts distinct positions and keeps counting past three, so zaehl = 3
                ' means exactly three.
                If Not fixd Then zaehl = zaehl + 1
                enthalten1 = enthalten1 + 1
                If enthalten1 = 1 Then stellex1 = idx
                If enthalten1 = 2 Then stellex2 = idx
                If enthalten1 = 3 Then stellex3 = idx
            End If

            If waagr Then
                varIdx = 9 * zeilspalt2 + idx
            Else
                varIdx = zeilspalt2 + 9 * idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                fixd = False
                For idxvar = 0 To 2
                    If ausschlPosn(idxvar) = idx Then fixd = True
                Next
                If Not fixd And zaehl <= 2 Then ausschlPosn(zaehl) = idx
                If Not fixd Then zaehl = zaehl + 1
                enthalten2 = enthalten2 + 1
                If enthalten2 = 1 Then stellex4 = idx
                If enthalten2 = 2 Then stellex5 = idx
                If enthalten2 = 3 Then stellex6 = idx
            End If

            If waagr Then
                varIdx = 9 * zeilspalt3 + idx
            Else
                varIdx = zeilspalt3 + 9 * idx
            End If
            wert = verfueg(varIdx)
            If bitGesetzt(wert, pruefwert) Then
                fixd = False
                For idxvar = 0 To 2
                    If ausschlPosn(idxvar) = idx Then fixd = True
                Next
                If Not fixd And zaehl <= 2 Then ausschlPosn(zaehl) = idx
                If Not fixd Then zaehl = zaehl + 1
                enthalten3 = enthalten3 + 1
                If enthalten3 = 1 Then stellex7 = idx
                If enthalten3 = 2 Then stellex8 = idx
                If enthalten3 = 3 Then stellex9 = idx
            End If
        Next idx
        Dim swordfAufbau As Boolean = False  'Gibt an, ob swordfish formal trifft.
        If enthalten1 = 2 Or enthalten1 = 3 Then
            If enthalten2 = 2 Or enthalten2 = 3 Then
                If (enthalten3 = 2 Or enthalten3 = 3) AndAlso zaehl = 3 Then swordfAufbau = True    'swordfish-Aufbau ist feststellbar
            End If
        End If

        For idx = 0 To 8
            If swordfAufbau Then  'Formal wird swordfish ausschl. wirksam
                Dim einschaltung As Boolean = False
                ' The three lines of the pattern keep their candidates.
                If idx = zeilspalt1 Then einschaltung = True
                If idx = zeilspalt2 Then einschaltung = True
                If idx = zeilspalt3 Then einschaltung = True
                For idxvar = 0 To 2
                    If einschaltung = True Then Exit For
                    If waagr Then
                        varIdx = ausschlPosn(idxvar) + 9 * idx
                    Else
                        varIdx = 9 * ausschlPosn(idxvar) + idx
                    End If
                    wert = verfueg(varIdx)
                    If bitGesetzt(wert, pruefwert) Then
                        resultat = True : aus(varIdx) = bitSetzen(aus(varIdx), pruefwert)
                    End If
                Next
            End If
        Next
        Return resultat
    End Function

    Private Sub btnDruck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDruck.Click
        'SWITCH zwischen Druck der geladenen Datei oder der in Anzeige vorhandenen Datei
        Dim frm4 As New Form4
        Dim radDateiText As String = frm4.radDatei.Text()
        If aufgaben.Length = 0 Then
            ' "$$" in the option text stands for the file name.
            radDateiText = radDateiText.Replace("$$", "")
        Else
            radDateiText = radDateiText.Replace("$$", "'" & aktDatei & "'")
        End If
        frm4.radDatei.Text = radDateiText
        If aufgaben.Length = 0 Then
            frm4.LabelKeineGeladen.Visible = True
            frm4.radDatei.Enabled = False
            frm4.tbAnzAufg.Text = ""
        Else
            frm4.tbAnzAufg.Text = aufgaben.Length
        End If
        ' "$$" here stands for a line break.
        frm4.Label1.Text = frm4.Label1.Text.Replace("$$", vbCrLf)

        ' Printing the display needs at least one given.
        Dim anzeigeFrei As Boolean = False
        Dim idx As Integer
        For idx = 0 To 80
            If fix(idx) = True Then anzeigeFrei = True
        Next
        If anzeigeFrei = False Then
            frm4.LabelKeineAnzeige.Visible = True
            frm4.radAnzeige.Enabled = False
        End If
        If frm4.radAnzeige.Enabled = False And frm4.radDatei.Enabled = False Then
            frm4.btnOK.Enabled = False
            frm4.btnCancel.Focus()
        End If
        If frm4.radAnzeige.Enabled = True And frm4.radDatei.Enabled = False Then
            frm4.radAnzeige.Checked = True
        End If
        Dim result As DialogResult = frm4.ShowDialog()
        If result <> DialogResult.OK Then Exit Sub

        If frm4.radAnzeige.Checked Then drAusw = DruckAusw.anzeige
        If frm4.radDatei.Checked Then drAusw = DruckAusw.datei

        If drAusw = DruckAusw.anzeige Then
            'Vorbereitung des Druckes:
            'Zunächst die Anzeige wieder bereinigen
            btnAnfang_Click(Nothing, Nothing)
            radDateiText = ""
            For idx = 0 To 80
                If loes(idx) > 0 Then radDateiText = radDateiText & loes(idx).ToString
                If loes(idx) = 0 Then radDateiText = radDateiText & " "
            Next idx
            druckSchwierigk = SchwierigkeitErmitteln(radDateiText)
        End If

        radDateiText = "1"
        ' In file mode the count in the dialog decides how many puzzles are printed. A count that
        ' is not a whole number prints all loaded puzzles, and no more than those are printed.
        If frm4.radDatei.Checked Then radDateiText = frm4.tbAnzAufg.Text
        'gemäß frm4.radAnzeige.Checked bzw. radDatei.Checked ist druckAnz=1/Anzahl Aufgaben
        'In allem weiteren spielt der Wert von druckAnz keine Rolle, sondern es
        'kommt nur darauf an, ob druckAnz>1 ist, dann erfolgt ein Seitenwechsel
        If Not System.Int32.TryParse(radDateiText, druckAnz) Then druckAnz = aufgaben.Length
        If frm4.radDatei.Checked And druckAnz > aufgaben.Length Then druckAnz = aufgaben.Length
        'Die Systemfunktion vereinbart das Standard-Dialog-Feld

        PrintDialog1.ShowHelp = False
        result = PrintDialog1.ShowDialog()
        If result <> DialogResult.OK Then Exit Sub

        'Vorbereitung zum Drucken
        PrintPreviewDialog1.Text = "Druckvorschau der Sudoku-Aufgabe"
        PrintPreviewDialog1.AutoScroll = True
        ' Display the PrintPreviewDialog
        result = PrintPreviewDialog1.ShowDialog()
    End Sub

    'Vor der Ausgabe der Druckdaten:
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'Initialisieren der aktuell gedruckten Datei:KOMPLETT; an deren Ende
        'wird Prop.HasMorePages solange auf true gesetzt wie die akt. Seite
        'nicht ganz druck.DruckLfd zeigt den Zielsatz aller versch. Seiten
        druckLfd = 0
    End Sub

    'Für jedes Blatt, welches gedruckt wird, wird die Funktion einmal ausgeführt.   
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
            ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
            Handles PrintDocument1.PrintPage
        Dim zeile As String
        Dim vorgWerte(80) As Integer  'Funktion: FestzahlenDrucken
        ' In file mode each page prints two puzzles, and druckLfd points at the next one. The page
        ' number is druckLfd / 2 + 1. Example: the page that starts with druckLfd 4 is page 3.
        Dim graphics As Graphics = e.Graphics
        Dim font As New Font(FontFamily.GenericSansSerif, 16, FontStyle.Bold)
        Dim fontUnt As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold)
        Dim brush As New SolidBrush(Color.Black)
        ' oben is the running vertical position and links the left edge. On page 1 the first
        ' grid starts at y = 170, on later pages at 125. Each grid is 360 high, and the second one
        ' starts 450 lower.
        Dim oben As Integer = 50
        Dim links As Integer = 100

        If druckAnz = 1 Then zeile = "Sudoku-Aufgabe"
        'unnötige Abprüfung, wird nur für Aufgabenstellung mit Datei angesteuert
        If druckAnz > 1 Then zeile = "Sudoku-Aufgaben"
        graphics.DrawString(zeile, font, brush, links, oben)
        oben = oben + 5

        If druckLfd = 0 Then        'Wenn ein Dokument gedruckt wird
            zeile = Now.ToShortDateString & "     " & Now.ToShortTimeString
        Else                        'bei mehrseitigem Druck: Ausgabe Seitennummer
            zeile = Now.ToShortDateString & "  " & Now.ToShortTimeString
            zeile = zeile & "   Seite " & (druckLfd / 2 + 1).ToString
        End If
        graphics.DrawString(zeile, fontUnt, brush, links + 300, oben)

        'Eine Druckinformation soll nur bei der ersten Aufgabendruck erfolgen
        If druckLfd = 0 Then
            oben = oben + 25
            'Ausgabe ausgedruckt durch Sudoku-Programm ...
            zeile = "ausgedruckt durch das Sudoku-Programm von A.Mustermann"
            graphics.DrawString(zeile, fontUnt, brush, links, oben)
            oben = oben + 20
            If drAusw = DruckAusw.anzeige Then
                zeile = "Druck einer in der Anzeige befindlichen Aufgabe"
            End If
            If drAusw = DruckAusw.datei Then
                'Kopfdaten werden nur bei erster Datei ausgegeben
                'Die Ausgabe des/der Namen erfolgt immer
                If aufgaben.Length = 1 Then
                    zeile = "Druck der (einzigen) Aufgabe der Datei '"
                Else
                    zeile = "Druck der " & aufgaben.Length & " Aufgaben der Datei '"
                End If
                zeile = zeile & aktDatei & "'"
            End If
            graphics.DrawString(zeile, fontUnt, brush, links, oben)
        End If
        oben = oben + 20
        'Ausgabe Schwierigkeitsgrad dieser Rätselaufgabe
        If drAusw = DruckAusw.datei Then
            zeile = "Schwierigkeitsgrad: " & SchwierigkText(schwierk(druckLfd))
        Else
            zeile = "Schwierigkeitsgrad: " & SchwierigkText(druckSchwierigk)
        End If
        graphics.DrawString(zeile, fontUnt, brush, links, oben)

        'Eigentl. Druck des Rahmens
        oben = oben + 50
        links = 150
        Call RahmenDrucken(graphics, oben, links)

        'Eigentl. Druck der festgelegten Zahlen
        If drAusw = DruckAusw.anzeige Then
            Call FestzahlenDrucken(graphics, loes, oben, links)
        End If
        If drAusw = DruckAusw.datei Then
            zeile = aufgaben(druckLfd)
            vorgWerte = AufgabeStringZuArray(zeile)
            Call FestzahlenDrucken(graphics, vorgWerte, oben, links)
            oben = oben + 400
            'Der druckLfd-Wert zeigt auf die nächste zu druck. Aufgabe
            'Die Datei kann mehrere Dutzend Sudoku-Aufgabenstellungen enthalten.
            'So wird die zweiter Schemadruck als in in der nächsten Vorgabe
            'der Datei-Nr. druckLfd=1 enthaltenen Zahlen hergestellt
            druckLfd = druckLfd + 1
            If druckLfd < druckAnz Then
                zeile = "Schwierigkeitsgrad: " & SchwierigkText(schwierk(druckLfd))
                graphics.DrawString(zeile, fontUnt, brush, links, oben)
                oben = oben + 50
                Call RahmenDrucken(graphics, oben, links)
                zeile = aufgaben(druckLfd)
                vorgWerte = AufgabeStringZuArray(zeile)
                Call FestzahlenDrucken(graphics, vorgWerte, oben, links)
                druckLfd = druckLfd + 1
                'Achtung: nun zeigt dies auf die 3. Vorgabe bzw. auf die dritte
                'Aufgabe-Nr., wobei die Werte der Nr 0 und 1 auf Seite 1, die
                'Werte der Aufg.vorg. Nr 2 und 3 auf Seite 2 ausgegeben werden
            End If
        End If
        ' More pages follow only in file mode while puzzles remain. BeginPrint resets druckLfd, so
        ' the preview and the actual print each start at the first puzzle.
        If druckLfd < druckAnz And drAusw = DruckAusw.datei Then
            e.HasMorePages = True
        End If
    End Sub

    Public Function SchwierigkText(ByVal schwierigk As Schwierigkeit) As String
        Dim bezeichnung As String
        If schwierigk = Schwierigkeit.trivial Then bezeichnung = "trivial"
        If schwierigk = Schwierigkeit.leicht Then bezeichnung = "leicht"
        If schwierigk = Schwierigkeit.schwer Then bezeichnung = "schwer"
        If schwierigk = Schwierigkeit.mehrd Then bezeichnung = "mehrdeutig"
        If schwierigk = Schwierigkeit.fehler Then bezeichnung = "fehlerhaft"
        If schwierigk = Schwierigkeit.ablauf Then bezeichnung = "aus Zeitgründen nicht ermittelt"
        Return bezeichnung
    End Function

    ''' <summary>
    ''' Prints a 9 x 9 grid of 40-unit cells with thick block lines; randO is the top edge and randL
    ''' the left edge.
    ''' </summary>
    Public Sub RahmenDrucken(ByVal graph As Graphics, ByVal randO As Integer, ByVal randL As Integer)
        Dim quadLi As Integer
        Dim quadOb As Integer
        'Zeichnung des Zahlenschemas
        quadLi = 40
        quadOb = 40
        Dim l1 As Integer = randL + quadLi * 0
        Dim o1 As Integer = randO + quadOb * 0
        Dim l2 As Integer = randL + quadLi * 1
        Dim o2 As Integer = randO + quadOb * 1
        Dim l3 As Integer = randL + quadLi * 2
        Dim o3 As Integer = randO + quadOb * 2
        Dim l4 As Integer = randL + quadLi * 3
        Dim o4 As Integer = randO + quadOb * 3
        Dim l5 As Integer = randL + quadLi * 4
        Dim o5 As Integer = randO + quadOb * 4
        Dim l6 As Integer = randL + quadLi * 5
        Dim o6 As Integer = randO + quadOb * 5
        Dim l7 As Integer = randL + quadLi * 6
        Dim o7 As Integer = randO + quadOb * 6
        Dim l8 As Integer = randL + quadLi * 7
        Dim o8 As Integer = randO + quadOb * 7
        Dim l9 As Integer = randL + quadLi * 8
        Dim o9 As Integer = randO + quadOb * 8
        Dim l10 As Integer = randL + quadLi * 9  'rechter Abschlussrand
        Dim o10 As Integer = randO + quadOb * 9  'unterer Abschlussrand

        Dim stift As New Pen(Color.Black, 3)
        graph.DrawLine(stift, l1, o1, l1, o10)
        graph.DrawLine(stift, l4, o1, l4, o10)
        graph.DrawLine(stift, l7, o1, l7, o10)
        graph.DrawLine(stift, l10, o1, l10, o10)
        graph.DrawLine(stift, l1, o1, l10, o1)
        graph.DrawLine(stift, l1, o4, l10, o4)
        graph.DrawLine(stift, l1, o7, l10, o7)
        graph.DrawLine(stift, l1, o10, l10, o10)

        stift = New Pen(Color.Black, 1)
        graph.DrawLine(stift, l2, o1, l2, o10)
        graph.DrawLine(stift, l3, o1, l3, o10)
        graph.DrawLine(stift, l5, o1, l5, o10)
        graph.DrawLine(stift, l6, o1, l6, o10)
        graph.DrawLine(stift, l8, o1, l8, o10)
        graph.DrawLine(stift, l9, o1, l9, o10)
        graph.DrawLine(stift, l1, o2, l10, o2)
        graph.DrawLine(stift, l1, o3, l10, o3)
        graph.DrawLine(stift, l1, o5, l10, o5)
        graph.DrawLine(stift, l1, o6, l10, o6)
        graph.DrawLine(stift, l1, o8, l10, o8)
        graph.DrawLine(stift, l1, o9, l10, o9)
    End Sub

    ''' <summary>
    ''' Digits sit 8 units right of and 7 units below each cell's corner.
    ''' </summary>
    Public Sub FestzahlenDrucken(ByVal graph As Graphics, ByVal werte() As Integer, ByVal randO As Integer, ByVal randL As Integer)
        Dim font As Font
        Dim pinsel As SolidBrush
        Dim quadLi As Integer
        Dim quadOb As Integer
        Dim l1, o1, udes, vdes As Integer
        Dim lfd As Integer

        quadLi = 40
        quadOb = 40
        vdes = 7
        udes = 8
        font = New Font(FontFamily.GenericSansSerif, schrGr, FontStyle.Bold)
        pinsel = New SolidBrush(Color.Black)

        For lfd = 0 To 80
            If werte(lfd) > 0 Then
                l1 = lfd Mod 9  'Erster Teil der Position
                l1 = l1 * quadLi + randL + udes
                o1 = CInt(Math.Floor(lfd / 9))
                o1 = o1 * quadOb + randO + vdes
                graph.DrawString(werte(lfd).ToString, font, pinsel, l1, o1)
            End If
        Next lfd
    End Sub

    ''' <summary>
    ''' Every character other than 1 to 9 becomes 0, including a space, a 0, and positions past the
    ''' end of a short string.
    ''' </summary>
    Public Function AufgabeStringZuArray(ByVal aufgabe As String) As Integer()
        Dim lfd As Integer
        Dim varZug As String
        Dim resultat() As Integer = New Integer(80) {}
        For lfd = 0 To 80
            varZug = Mid(aufgabe, lfd + 1, 1)
            If varZug >= "1" And varZug <= "9" Then
                resultat(lfd) = Val(varZug)
            Else
                resultat(lfd) = 0
            End If
        Next
        Return resultat
    End Function

    ''' <summary>
    ''' Digits 1 to 9 map to bits 1 to 256; a nonzero And converts to True.
    ''' </summary>
    Public Function bitGesetzt(ByVal wert As Integer, ByVal bit As Integer) As Boolean
        Dim test As Integer
        test = 2 ^ (bit - 1)
        If (wert And test) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Returns wert unchanged when the bit is already set.
    ''' </summary>
    Public Function bitSetzen(ByVal wert As Integer, ByVal bit As Integer) As Integer
        Dim test As Integer = 2 ^ (bit - 1)
        If (wert And test) Then Return wert Else Return wert Or test
    End Function

    ''' <summary>
    ''' Returns wert unchanged when the bit is already clear.
    ''' </summary>
    Public Function bitEntf(ByVal wert As Integer, ByVal bit As Integer) As Integer
        Dim test As Integer = 2 ^ (bit - 1)
        If (wert And test) = 0 Then Return wert Else Return wert And (Not test)
    End Function

    ''' <summary>
    ''' Only the nine digit bits are counted.
    ''' </summary>
    Public Function AnzahlBits(ByVal wert As Integer) As Integer
        Dim zahl, prueft As Integer
        zahl = 0
        For prueft = 1 To 9
            If (wert And (2 ^ (prueft - 1))) <> 0 Then zahl = zahl + 1
        Next prueft
        Return zahl
    End Function

    ''' <summary>
    ''' Returns the digit of the bit-th set bit in wert, counted from digit 1. Example: wert 274
    ''' (digits 2, 5, 9) with bit 3 gives 9. If wert has fewer set bits than bit, the loop runs out
    ''' and 10 is returned.
    ''' </summary>
    Public Function LfdBit(ByVal wert As Integer, ByVal bit As Integer) As Integer
        Dim idx, maske As Integer
        LfdBit = bit
        For idx = 1 To 9
            maske = 2 ^ (idx - 1)
            If (wert And maske) <> 0 Then LfdBit = LfdBit - 1
            If LfdBit = 0 Then Exit For
        Next
        Return idx
    End Function

    Private Sub btnErzeug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErzeug.Click
        'Abbruch-Möglichkeit, wenn irgendwo bei der Anweisung 'auf Ende warten' sitzt
        If erzeugLaeuft = True Then erzeugLaeuft = False : Exit Sub

        Dim frm5 As New Form5
        If erzeugMod = ErzeugModus.gemein Then frm5.radGemein.Checked = True
        If erzeugMod = ErzeugModus.separat Then frm5.radSeparat.Checked = True
        If erzeugMod = ErzeugModus.anzeig Then frm5.radGlAnzeig.Checked = True
        frm5.tbDateiGemein.Text = erzeugGemein
        frm5.tbDateiTrivial.Text = erzeugTrivial
        frm5.tbDateiLeicht.Text = erzeugLeicht
        frm5.tbDateiSchwer.Text = erzeugSchwer
        frm5.schwier1 = erzeugSchwier1
        frm5.schwier2 = erzeugSchwier2
        frm5.tbStartwert.Text = erzeugStartwert
        frm5.chkStartwert.Checked = erzeugZufall
        Dim result As DialogResult = frm5.ShowDialog
        If result <> DialogResult.OK Then Exit Sub

        If frm5.radGemein.Checked = True Then erzeugMod = ErzeugModus.gemein
        If frm5.radSeparat.Checked = True Then erzeugMod = ErzeugModus.separat
        If frm5.radGlAnzeig.Checked = True Then erzeugMod = ErzeugModus.anzeig
        erzeugGemein = frm5.tbDateiGemein.Text
        erzeugTrivial = frm5.tbDateiTrivial.Text
        erzeugLeicht = frm5.tbDateiLeicht.Text
        erzeugSchwer = frm5.tbDateiSchwer.Text
        erzeugSchwier1 = frm5.schwier1
        erzeugSchwier2 = frm5.schwier2
        ' CInt throws when the start value is not a number.
        erzeugStartwert = CInt(frm5.tbStartwert.Text)
        erzeugZufall = frm5.chkStartwert.Checked
        erzeugLaeuft = True   'Erzeugungsvorgang wird fortgesetzt !

        sperren(True)
        sperrCheck(True)
        ' Re-enabled after sperren so the same button can stop the generation.
        btnErzeug.Enabled = True
        btnErzeug.Text = "anhalten"
        btnErzeug.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Text = titel
        Call Erzeugen()
        Dim antw As String
        If erzeugMod <> ErzeugModus.anzeig Then
            antw = "Erzeugen beendet"
        Else
            ' erzeugLaeuft is still set only when Erzeugen left after finding a puzzle, not after
            ' a stop.
            If erzeugLaeuft Then
                antw = "eine Aufgabe wurde erzeugt"
            Else
                antw = "Erzeugen der Aufgabe abgebrochen"
            End If
        End If
        MsgBox(antw)
        erzeugLaeuft = False
        sperren(False)
        sperrCheck(False)
        btnErzeug.Text = "erzeugen"
        btnErzeug.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cursor = System.Windows.Forms.Cursors.Default
        StatusBar1.Text = ""
        Invalidate()
    End Sub

    ''' <summary>
    ''' Disables input during long work. On release, schalterAktivieren reapplies the content rules
    ''' to the buttons it governs.
    ''' </summary>
    Public Sub sperren(ByVal gesperrt As Boolean)
        Dim control As Boolean = False
        If gesperrt = True Then control = False
        If gesperrt = False Then control = True
        Panel1.Enabled = control
        btnAnfang.Enabled = control
        btnDruck.Enabled = control
        btnErzeug.Enabled = control
        btnFix.Enabled = control
        btnLaden.Enabled = control
        btnLoesen.Enabled = control
        btnNeu.Enabled = control
        btnSpeichern.Enabled = control
        rdTrivial.Enabled = control
        rdLeicht.Enabled = control
        rdKompl.Enabled = control
        If gesperrt = False Then schalterAktivieren()
    End Sub

    Public Sub sperrCheck(ByVal gesperrt As Boolean)
        Dim control As Boolean = False
        If gesperrt = True Then control = False
        If gesperrt = False Then control = True
        chk00Einschr.Enabled = control
        ' Released, the techniques are enabled only while assistance is on.
        If gesperrt = False Then control = chk00Einschr.Checked
        chk01NakSing.Enabled = control
        chk02HiSing.Enabled = control
        chk03BlZlSp.Enabled = control
        chk04BlBl.Enabled = control
        chk05NakPairs.Enabled = control
        chk06HiTrip.Enabled = control
        chk07XWing.Enabled = control
        chk08SwFish.Enabled = control
    End Sub

    ''' <summary>
    ''' Builds puzzles by placing random values in point-symmetric pairs (cell i and cell 80 - i) on
    ''' an empty grid. After each pair it checks whether the clues have exactly one solution. An
    ''' ambiguous grid gets another pair. No solution or a time-out means the last pair's values are
    ''' varied; if no variation helps, the attempt is dropped and a new one starts. Runs until
    ''' erzeugLaeuft is cleared, or in anzeig mode until a puzzle of the wanted difficulty is found.
    ''' </summary>
    Private Sub Erzeugen()
        Dim verfueg(80) As Integer
        Dim erfolglosx(9), erfolglosy(9) As Boolean
        Dim erg As Ergebnis
        Dim idx1 As Integer
        Dim varIdx As Integer
        Dim bearb As Boolean
        Dim idx As Integer
        Dim randIdx1 As Integer
        Dim randIdx2 As Integer
        Dim varZahl As Integer
        Dim lz As Integer
        Dim idxa As Integer
        Dim rndgen As Random

        ' Headers are written once per run.
        If erzeugMod = ErzeugModus.gemein Then Dateikopf(erzeugGemein, "gemischte Schwierigkeitsgrade")
        If erzeugMod = ErzeugModus.separat Then
            If (erzeugSchwier1 And 1) = 1 Then Dateikopf(erzeugTrivial, "trivial lösbare Aufgaben")
            If (erzeugSchwier1 And 2) = 2 Then Dateikopf(erzeugLeicht, "leicht lösbare Aufgaben")
            If (erzeugSchwier1 And 4) = 4 Then Dateikopf(erzeugSchwer, "schwer lösbare Aufgaben")
        End If

        If erzeugMod = ErzeugModus.anzeig And erzeugZufall = True Then
            ' A fixed seed gives the same sequence of random numbers, so a run can be repeated
            ' from the same start value.
            rndgen = New Random(erzeugStartwert)
        Else
            rndgen = New Random
        End If

        Dim gelVers As Integer = 0
        Dim erzeugtAnz As Integer = 0
        Dim ablaufzeit As Integer = 3
        Dim freieFelder As Integer
        For varIdx = 0 To 80
            loes(varIdx) = 0
            fix(varIdx) = False
        Next

        Do While True
            If erzeugLaeuft = False Then Exit Do
            gelVers = gelVers + 1
            StatusBar1.Text = "Anzahl Versuche: " & gelVers & " / erzeugte Aufgaben: " & erzeugtAnz & " "

            For varIdx = 0 To 80
                verfueg(varIdx) = 0
            Next
            ' Only cells 0 to 40 are drawn; the partner cell follows by symmetry.
            freieFelder = 81
            idx = 0
            erg = Ergebnis.mehrd    'noch keine Aufgabe gefunden, auch bei einem Halt vor dem ersten Schritt

            Do While True       'Innere Schleife mit max. 40 Durchgängen
                Application.DoEvents()
                'Bildung der Variablen, die hinsichtl. ihrer Felderanzahl systematisch varieren
                'Sofern das erste Feld dann in der Anwendung Schwierigkeiten macht,
                'wird in der Unterfunktion Variieren() das Zweite so lange geändert,
                'bis die Lösung innerhalb einer kurzen Zeit möglich ist
                If erzeugLaeuft = False Then Exit Do
                'Bestimmung der freizustellenden randIdx-Felder, sie liegen symmetrisch
                idxa = Int(freieFelder + 1) / 2
                randIdx1 = rndgen.Next(idxa)
                idxa = 0
                ' Turns the draw into the matching free cell by skipping filled ones. Example:
                ' with cells 0 and 1 filled, a draw of 2 ends at cell 4, the third free cell.
                For lz = 0 To 40
                    If idxa > randIdx1 Then Exit For
                    If verfueg(lz) > 0 Then randIdx1 = randIdx1 + 1
                    idxa = idxa + 1
                Next
                ' Cell 40 is its own partner, and then only one value is placed.
                randIdx2 = 80 - randIdx1
                ' A newly drawn pair starts with empty lists of tried values.
                For lz = 1 To 9
                    erfolglosx(lz) = False
                    erfolglosy(lz) = False
                Next

                'Bestimmung des für randIdx1/2 zu nehmenden zufälligen Wertes
                'Das Feld wird erst mit einem Wert festgestellt werden, wenn
                'sowohl bei randIdx1 als auch bei zweiter Zahl noch kein
                'festzustellender Wert einer frischen Lösung auftraten
                varZahl = zufallWert(randIdx1, verfueg, erfolglosx, rndgen)  'erst einen Wert planen
                verfueg(randIdx1) = varZahl
                bearb = True
                If randIdx1 <> randIdx2 Then
                    varZahl = zufallWert(randIdx2, verfueg, erfolglosy, rndgen)
                    verfueg(randIdx2) = varZahl
                    ' No value fits the partner cell, so this pair cannot be completed and is
                    ' treated as unsolvable.
                    If varZahl = 0 Then bearb = False  'neuer Eintragungsversuch nicht aussichtsreich
                End If

                ' In the first six steps the solver is not run; these grids count as ambiguous and
                ' the next pair follows.
                If idx <= 5 Then
                    erg = Ergebnis.mehrd
                Else
                    ' Probieren reads ablaufzeit as seconds.
                    If bearb Then erg = LoesVersuch(verfueg, ablaufzeit)
                    If Not bearb Then erg = Ergebnis.fehler
                End If
                ' A time-out is handled like no solution, so the last pair's values are varied.
                If erg = Ergebnis.ablauf Then erg = Ergebnis.fehler
                ' The lists of tried values start empty for each newly failing pair.
                If erg = Ergebnis.fehler Then
                    For lz = 1 To 9
                        erfolglosx(lz) = False
                        erfolglosy(lz) = False
                    Next
                End If
                Do While erg = Ergebnis.fehler
                    StatusBar1.Text = StatusBar1.Text & "."
                    Application.DoEvents()
                    If erzeugLaeuft = False Then Exit Do
                    'Vorher: es wird ein Wert unschuldig festgelegt und nicht zu immer weiterem Gefrickel
                    'Ausleuchtung der seit dem letzten mögl. Wert alle mögl. Fehlerfelder ausleuchtend
                    bearb = Variieren(verfueg, randIdx1, randIdx2, erfolglosx, erfolglosy, rndgen)
                    If bearb = False Then Exit Do
                    If erzeugLaeuft = False Then Exit Do
                    erg = LoesVersuch(verfueg, ablaufzeit)
                    If erg = Ergebnis.ablauf Then erg = Ergebnis.fehler 'Werte weiterprobieren
                    Select Case erg
                        Case Ergebnis.fertig
                            Exit Do
                        Case Ergebnis.mehrd
                            Exit Do
                    End Select
                Loop
                ' Shows the progress; cells count as given only once a unique puzzle has been
                ' found.
                For idx1 = 0 To 80
                    loes(idx1) = verfueg(idx1)
                    If erg = Ergebnis.fertig And verfueg(idx1) > 0 Then
                        fix(idx1) = True
                    Else
                        fix(idx1) = False
                    End If
                Next
                Select Case erg
                    Case Ergebnis.fehler
                        Exit Do
                    Case Ergebnis.fertig
                        Exit Do
                End Select
                'erzeugen des nächsten Versuches. Wenn (warum auch immer) kein Erfolg bei einer Lösung,
                'soll dann ein Feld mehr 'freigegeben' werden
                freieFelder = freieFelder - 1
                If randIdx1 <> randIdx2 Then freieFelder = freieFelder - 1
                idx = idx + 1
                If idx > 40 Then Exit Do 'Wird erfahrungsgemäß nicht akzept. (sehr unwahrsch.)
            Loop

            If erg = Ergebnis.fertig Then
                If erzeugMod <> ErzeugModus.anzeig Then
                    bearb = LoesungSpeichern(verfueg, gelVers)
                    If bearb = True Then erzeugtAnz = erzeugtAnz + 1
                End If
                ' In anzeig mode a puzzle of the wrong difficulty is dropped and generation goes
                ' on.
                If erzeugMod = ErzeugModus.anzeig Then
                    bearb = SchwierigkeitsgradPruefen(verfueg, erzeugSchwier2)
                    If bearb = True Then 'Beendung, wenn die gesuchte Darstellung gefunden ist
                        For varIdx = 0 To 80
                            loes(varIdx) = verfueg(varIdx)
                            If loes(varIdx) > 0 Then fix(varIdx) = True
                            If loes(varIdx) = 0 Then fix(varIdx) = False
                        Next
                        Exit Do
                    End If
                End If
            End If
            Invalidate()
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Changes the last pair after a failure. The current values are marked as tried. First another
    ''' value for ind2 is drawn. If ind2 has none left, ind1 gets a new value, ind2's list is
    ''' cleared and ind2 gets a fresh value. Returns False when both cells are exhausted. gewaehlt
    ''' is the caller's array and changes in place.
    ''' </summary>
    Public Function Variieren(ByVal gewaehlt() As Integer, ByRef ind1 As Integer, _
            ByRef ind2 As Integer, ByVal erfolglos1() As Boolean, _
            ByVal erfolglos2() As Boolean, ByVal randm As System.Random) As Boolean
        Dim registrWert As Integer 'Wert, der im Ziel registriert wurde
        Dim idx As Integer
        Dim resultat As Boolean = False
        registrWert = gewaehlt(ind1)
        erfolglos1(registrWert) = True
        registrWert = gewaehlt(ind2)
        erfolglos2(registrWert) = True

        If ind1 <> ind2 Then 'andere Möglichkeiten für ziel2 bei gleichen Zeilen/Spalten
            For idx = 1 To 9
                If erfolglos2(idx) = False Then resultat = True
            Next
        End If

        If ind1 <> ind2 And resultat = True Then 'andere Möglichkeiten für ziel2-Feld
            gewaehlt(ind2) = 0
            Dim varWert As Integer = zufallWert(ind2, gewaehlt, erfolglos2, randm)
            If varWert > 0 Then gewaehlt(ind2) = varWert
            If varWert > 0 Then Return True
        End If
        ' ind2 is cleared so its old value does not limit the choice for ind1; a failed variation
        ' leaves it empty.
        gewaehlt(ind2) = 0
        resultat = False
        For idx = 1 To 9
            If erfolglos1(idx) = False Then resultat = True
        Next
        'Wenn noch andere Ziele möglich sind, wird dort der Eintrag vorgenommen
        'Fortsetzung wird nicht erlaubt, wenn nichts ist.
        If resultat Then
            Dim varWert As Integer
            gewaehlt(ind1) = 0
            varWert = zufallWert(ind1, gewaehlt, erfolglos1, randm)
            If varWert > 0 Then gewaehlt(ind1) = varWert
            If varWert > 0 Then
                If ind1 = ind2 Then Return True
                'if gleich, ist das Ergebnis klar: nächster Wert ist eben einzutragen
                'Nun muß erst geprüft werden, ob Ziel 2 noch andere Änderungen zuläßt.
                For idx = 1 To 9
                    erfolglos2(idx) = False
                Next
                varWert = zufallWert(ind2, gewaehlt, erfolglos2, randm)
                If varWert > 0 Then gewaehlt(ind2) = varWert
                If varWert > 0 Then Return True
                'Wenn Wert 0 hier festgestellt wird, bewirkt das Ausbleiben einer
                'Einstellung des Wertes bei ind2 die Progression des nächsten Pr.
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Appends the puzzle, with a "Versuch" line, to the shared file or, in separate mode, to the
    ''' file of its class. The classes are as in SchwierigkeitErmitteln but without guessing, so
    ''' anything the easy level cannot finish goes to the hard file. The three conditions exclude
    ''' each other, so file number 1 is opened at most once.
    ''' </summary>
    Public Function LoesungSpeichern(ByVal gewaehlt() As Integer, ByVal versuche As Integer) As Boolean
        Dim erg1, erg2 As Ergebnis
        Dim merk(80) As Integer
        Dim idx As Integer
        Dim schreib As String
        Dim resultat As Boolean
        Dim verfueg(80) As Integer

        resultat = False
        If erzeugMod = ErzeugModus.gemein Then
            FileOpen(1, erzeugGemein, OpenMode.Append, -1, -1)
            resultat = True
        End If
        If erzeugMod = ErzeugModus.separat Then
            For idx = 0 To 80
                merk(idx) = gewaehlt(idx)
                If gewaehlt(idx) = 0 Then verfueg(idx) = 511
                If gewaehlt(idx) <> 0 Then verfueg(idx) = 0
            Next
            ' DetermLoes changes verfueg and merk in place, so the easy run continues from the
            ' trivial result.
            erg1 = DetermLoes(verfueg, merk, False)
            erg2 = DetermLoes(verfueg, merk, True)
            If (erzeugSchwier1 And 1) = 1 Then
                If erg1 = Ergebnis.fertig Then
                    FileOpen(1, erzeugTrivial, OpenMode.Append, -1, -1)
                    resultat = True
                End If
            End If
            If (erzeugSchwier1 And 2) = 2 Then
                If erg1 <> Ergebnis.fertig And erg2 = Ergebnis.fertig Then
                    FileOpen(1, erzeugLeicht, OpenMode.Append, -1, -1)
                    resultat = True
                End If
            End If
            If (erzeugSchwier1 And 4) = 4 Then
                If erg1 <> Ergebnis.fertig And erg2 <> Ergebnis.fertig Then
                    FileOpen(1, erzeugSchwer, OpenMode.Append, -1, -1)
                    resultat = True
                End If
            End If
        End If
        If resultat = True Then
            schreib = "Versuch " & versuche & ",    " & Date.Now().ToString
            PrintLine(1, schreib)
            LoesungInDatei(gewaehlt, 1)
            FileClose(1)
        End If
        Return resultat
    End Function

    ''' <summary>
    ''' schwierigk comes from erzeugSchwier2: 1 accepts any puzzle, 2 trivial ones only, 3 easy but
    ''' not trivial, 4 neither.
    ''' </summary>
    Public Function SchwierigkeitsgradPruefen(ByVal gewaehlt() As Integer, ByVal schwierigk As Integer) As Boolean
        'Falls entspr. einer Vorgabeoption die ermittelte Aufgabe schwieriger als gesucht ist,
        'sofort 'Exit do', falls nicht, sofort weiter machen
        Dim erg1, erg2 As Ergebnis
        Dim idx As Integer
        Dim passt As Boolean
        Dim verfueg(80) As Integer
        Dim merk(80) As Integer

        'Keine Einschränkung des Schwierigkeitsgrades
        If schwierigk = 1 Then passt = True : GoTo ml_e

        'Es wird erst abgeprüft, ob in der Gestaltung mit gefundener Schwierigkeit
        'unwillkommen ist, andernfalls passt = False
        passt = False
        For idx = 0 To 80
            merk(idx) = gewaehlt(idx)
            If gewaehlt(idx) = 0 Then verfueg(idx) = 511
            If gewaehlt(idx) <> 0 Then verfueg(idx) = 0
        Next
        erg1 = DetermLoes(verfueg, merk, False)
        erg2 = DetermLoes(verfueg, merk, True)
        'trivial lösbar
        If schwierigk = 2 Then
            If erg1 = Ergebnis.fertig Then passt = True
        End If
        'leicht, aber nicht trivial lösbar
        If schwierigk = 3 Then
            If erg2 = Ergebnis.fertig And erg1 <> Ergebnis.fertig Then passt = True
        End If
        'weder trivial noch leicht lösbar
        If schwierigk = 4 Then
            If erg2 <> Ergebnis.fertig And erg1 <> Ergebnis.fertig Then passt = True
        End If
ml_e:
        Return passt
    End Function

    ''' <summary>
    ''' Appends a header; an existing file first gets blank lines as a separator. Header lines start
    ''' with a letter, so DateiLesen skips them.
    ''' </summary>
    Public Sub Dateikopf(ByVal dateiname As String, ByVal folgezeile As String)
        Dim vorhanden As Boolean = False
        Dim schreib As String
        If System.IO.File.Exists(dateiname) Then vorhanden = True
        FileOpen(1, dateiname, OpenMode.Append, -1, -1)
        If vorhanden Then PrintLine(1, vbCrLf & vbCrLf)
        schreib = "Vom Programm 'Sudoku' erzeugte Aufgaben am "
        schreib = schreib & Date.Now.ToString
        PrintLine(1, schreib)
        PrintLine(1, folgezeile)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Writes one line of 81 characters with a space for each empty cell, the format DateiLesen
    ''' reads.
    ''' </summary>
    Public Sub LoesungInDatei(ByVal loes() As Integer, ByVal dateinr As Integer)
        Dim idx As Integer
        Dim schreib As String = ""
        For idx = 0 To 80
            If loes(idx) = 0 Then schreib = schreib & " " Else schreib = schreib & loes(idx)
        Next idx
        PrintLine(dateinr, schreib)
    End Sub

    ''' <summary>
    ''' Picks a random digit that the peers of index allow and that erfolglos does not mark; returns
    ''' 0 when none is left. A draw k from 1 to cnt is moved past every disallowed digit, which
    ''' gives the k-th allowed one. Example: allowed 2, 5, 7 with k = 2 gives 5.
    ''' </summary>
    Public Function zufallWert(ByVal index As Integer, ByVal loes() As Integer, ByVal erfolglos() As Boolean, ByVal randm As System.Random) As Integer
        Dim cnt As Integer          'neu hinzugekommene Anzahl der zu prüf. Werte
        Dim idx As Integer
        Dim prueft(9) As Boolean    'Feststellung aller dem Feld index mögl. Werte
        prueft = offeneZiffern(index, loes)
        'die durch andere Prüfungen schon ausgeschl. Werte werden ausgeschalelt
        For idx = 1 To 9
            If erfolglos(idx) Then prueft(idx) = False
        Next
        cnt = 0
        For idx = 1 To 9
            If prueft(idx) Then cnt = cnt + 1
        Next
        'Der Zufallswert startet bei (0..max-1) und wird aufaddiert um die n.
        'möglichen Werte auszulassen
        Dim merk As Integer = randm.Next(cnt) + 1
        For idx = 1 To 9
            If prueft(idx) = False And merk >= idx Then merk = merk + 1
        Next
        Dim resultat As Integer
        If cnt = 0 Then resultat = 0
        If cnt > 0 Then resultat = merk
        Return resultat
    End Function

    Private Sub btnSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpeichern.Click
        Dim schreib As String
        Dim result As DialogResult
        Dim hinw As String = "Wenn Sie bei der folgenden Auswahl eine bereits existierende "
        hinw = hinw & "Datei wählen, wird die aktuelle, fixierte Aufgabe "
        hinw = hinw & "an diese Datei angefügt. Sie können ebenso den Namen "
        hinw = hinw & "einer neu zu erzeugenden Datei angeben."
        MsgBox(hinw, MsgBoxStyle.Information)
        SaveFileDialog1.FileName = letztSpeicher
        SaveFileDialog1.Title = "Datei zum Speichern der fixierten Aufgabe"
        result = SaveFileDialog1.ShowDialog()
        If result <> DialogResult.OK Then Exit Sub

        letztSpeicher = SaveFileDialog1.FileName
        If letztSpeicher = "" Then Exit Sub
        ' OverwritePrompt is off in the designer, so picking an existing file appends to it
        ' without asking. loes is written, which also holds values entered after fixing.
        FileOpen(1, letztSpeicher, OpenMode.Append, -1, -1)
        schreib = vbCrLf & "Programm 'Sudoku'  -  " & Date.Now.ToString
        PrintLine(1, schreib)
        schreib = "fixierte Aufgabe (vom Programm nicht auf Lösbarkeit geprüft)"
        PrintLine(1, schreib)
        LoesungInDatei(loes, 1)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Both long loops check these flags between their DoEvents calls, so closing the form stops
    ''' them.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Eine mögliche Erzeugung wird abgebrochen
        erzeugLaeuft = False
        loesLaeuft = LoesungLaeuft.abbruch
    End Sub

End Class
