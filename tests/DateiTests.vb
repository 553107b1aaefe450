''' <summary>
''' Tests Form1's task files. DateiLesen parses a temporary file into the private arrays aufgaben
''' and schwierk. Anzeigen then shows the task picked by the 1-based aufgNr on the board and in the
''' title. The load, save and task-selection paths are driven through their modal dialogs by the
''' timer-based answerers from Hilfen, which must be armed before the click that opens a dialog.
''' Private fields are read and set by reflection, so renaming them breaks these tests.
''' </summary>
Public Class DateiTests
    Inherits FensterTest

    <Fact>
    Public Sub DateiLesen_ueberspringt_Kopfzeilen_und_bewertet_jede_Aufgabe()
        Dim frm As Form1 = NeuesForm1()
        ' Only the five full tasks may come back. So the header, the line whose first cell is "K"
        ' and the three-character line "123" must all be skipped, and each kept task gets its own
        ' rating.
        Dim datei As String = TempDatei("Vom Programm 'Sudoku' erzeugte Aufgaben", _
            "K" & AufgTrivial.Substring(1), AufgTrivial, "123", AufgLeicht, AufgSchwer, AufgMehrd, AufgFehler)
        frm.DateiLesen(datei)
        Assert.Equal(New String() {AufgTrivial, AufgLeicht, AufgSchwer, AufgMehrd, AufgFehler}, Feld(frm, "aufgaben"))
        Assert.Equal(New Form1.Schwierigkeit() {Form1.Schwierigkeit.trivial, Form1.Schwierigkeit.leicht, _
            Form1.Schwierigkeit.schwer, Form1.Schwierigkeit.mehrd, Form1.Schwierigkeit.fehler}, Feld(frm, "schwierk"))

        FeldSetzen(frm, "aktDatei", "Test.sdu")
        FeldSetzen(frm, "aufgNr", 3)
        frm.Anzeigen()
        ' The title is built from the program name, the current file, the task number and the
        ' rating word. Task 3 here is AufgSchwer, rated schwer.
        Assert.Equal("Sudoku        Test.sdu - 3 (schwer)", frm.Text)
        Assert.Equal(Ziffern(AufgSchwer), Brett(frm))
        Dim fix() As Boolean = Feld(frm, "fix")
        For i As Integer = 0 To 80
            ' Every given (non-blank) cell must be marked fixed, and every blank cell left free.
            Assert.Equal(AufgSchwer(i) <> " "c, fix(i))
        Next
    End Sub

    <Fact>
    Public Sub Auswahl_mit_Enter_zeigt_die_Aufgabe_und_Escape_laesst_sie_stehen()
        Dim frm As Form1 = NeuesForm1()
        frm.DateiLesen(TempDatei(AufgTrivial, AufgLeicht, AufgSchwer))
        FeldSetzen(frm, "aktDatei", "Test.sdu")
        FeldSetzen(frm, "aufgNr", 1)
        Dim maximum As Decimal
        ' Form2 is modal, so the answer must already be waiting on a timer before Inkrementieren
        ' opens it.
        Beantworten(Of Form2)(Sub(frm2)
                                  ' The spinner's maximum is kept so the test can check that it
                                  ' equals the number of loaded tasks, here 3.
                                  maximum = frm2.UpDown1.Maximum
                                  frm2.UpDown1.Value = 2
                                  Aufruf(frm2, GetType(Form2), "ProcessDialogKey", Keys.Enter)
                              End Sub)
        frm.Inkrementieren()
        Assert.Equal(3D, maximum)
        Assert.Equal("Sudoku        Test.sdu - 2 (leicht)", frm.Text)
        Assert.Equal(Ziffern(AufgLeicht), Brett(frm))

        Beantworten(Of Form2)(Sub(frm2)
                                  frm2.UpDown1.Value = 3
                                  Aufruf(frm2, GetType(Form2), "ProcessDialogKey", Keys.Escape)
                              End Sub)
        ' Escape closes with Cancel, so the value 3 set in the spinner must not be applied, and
        ' task 2 stays shown.
        frm.Inkrementieren()
        Assert.Equal("Sudoku        Test.sdu - 2 (leicht)", frm.Text)
    End Sub

    <Fact>
    Public Sub Laden_zeigt_eine_Datei_mit_einer_einzigen_Aufgabe()
        Dim frm As Form1 = NeuesForm1()
        Dim datei As String = TempDatei(AufgSchwer)
        ' Im Programmordner der Tests liegt keine .sdu-Datei: erst der Hinweis, dann der Dialog.
        HinweisUndDateidialogBeantworten(datei)
        frm.btnLaden.PerformClick()
        ' A file holding a single task is shown as task 1 with its rating.
        Assert.EndsWith(" - 1 (schwer)", frm.Text)
        Assert.Equal(Ziffern(AufgSchwer), Brett(frm))
    End Sub

    <Fact>
    Public Sub Speichern_haengt_die_fixierte_Aufgabe_an_die_Datei()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        Dim datei As String = TempDatei(AufgTrivial)
        HinweisUndDateidialogBeantworten(datei)
        frm.btnSpeichern.PerformClick()
        ' Reading the file back shows that saving appended the fixed sample after the existing
        ' line instead of overwriting it.
        frm.DateiLesen(datei)
        Assert.Equal(New String() {AufgTrivial, AufgLeicht}, Feld(frm, "aufgaben"))
    End Sub
End Class
