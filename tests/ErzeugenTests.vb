''' <summary>
''' Runs Form1's private Erzeugen by reflection after Einstellen has set the mode and raised
''' erzeugLaeuft. Erzeugen is stopped from inside by WinForms timers that fire while it runs, either
''' by clicking btnErzeug or by clearing erzeugLaeuft. The target files are then read back with
''' DateiLesen and their ratings checked. The first test fixes erzeugZufall and erzeugStartwert to
''' get a repeatable result.
''' </summary>
Public Class ErzeugenTests
    Inherits FensterTest

    Private Sub Einstellen(ByVal frm As Form1, ByVal modus As Form1.ErzeugModus)
        FeldSetzen(frm, "erzeugMod", modus)
        ' erzeugLaeuft is raised again before every call, so each run starts in the running state.
        FeldSetzen(frm, "erzeugLaeuft", True)
    End Sub

    <Fact>
    Public Sub Startwert_erzeugt_dieselbe_eindeutige_Aufgabe()
        Dim frm As Form1 = NeuesForm1()
        FeldSetzen(frm, "erzeugZufall", True)
        FeldSetzen(frm, "erzeugStartwert", 5)
        Dim aufgabe As String = ""
        ' The first pass only records the board; the second, with the same start value, must
        ' produce an identical board.
        For durchgang As Integer = 1 To 2
            Einstellen(frm, Form1.ErzeugModus.anzeig)
            Aufruf(frm, GetType(Form1), "Erzeugen")
            If durchgang = 2 Then Assert.Equal(aufgabe, Brett(frm))
            aufgabe = Brett(frm)
        Next
        Dim fix() As Boolean = Feld(frm, "fix")
        For i As Integer = 0 To 80
            ' Brett writes 0 for an empty cell, so exactly the non-zero cells must be fixed.
            Assert.Equal(aufgabe(i) <> "0"c, fix(i))
        Next
        ' fertig is the result expected for a task with one solution, as opposed to mehrd and
        ' fehler in LoesenTests.
        Assert.Equal(Form1.Ergebnis.fertig, frm.LoesVersuch(Feld(frm, "loes"), 30))
    End Sub

    ''' <summary>
    ''' Erzeugt, bis eine der Dateien eine Aufgabe hat, und hält dann mit dem Schalter an.
    ''' </summary>
    Private Sub ErzeugenBisAufgabe(ByVal frm As Form1, ByVal ParamArray dateien() As String)
        ' Every 200 ms the tick rereads the target files. This only works while Erzeugen keeps
        ' processing window messages.
        Dim uhr As New Timer With {.Interval = 200}
        AddHandler uhr.Tick, Sub()
                                 For Each datei As String In dateien
                                     frm.DateiLesen(datei)
                                     If CType(Feld(frm, "aufgaben"), String()).Length > 0 Then
                                         uhr.Stop()
                                         ' Clicking btnErzeug while generation runs is what ends
                                         ' the Erzeugen call made below.
                                         frm.btnErzeug.PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        uhr.Start()
        Aufruf(frm, GetType(Form1), "Erzeugen")
        ' The timer is stopped after Erzeugen returns, so a late tick cannot click btnErzeug
        ' during the next phase of the test.
        uhr.Stop()
    End Sub

    <Fact>
    Public Sub Aufgaben_kommen_in_die_gemeinsame_und_in_getrennte_Dateien()
        Dim frm As Form1 = NeuesForm1()
        Dim gemein As String = IO.Path.GetTempFileName()
        FeldSetzen(frm, "erzeugGemein", gemein)
        Einstellen(frm, Form1.ErzeugModus.gemein)
        ErzeugenBisAufgabe(frm, gemein)
        ' The header line must lead the file, ignoring leading whitespace.
        Assert.StartsWith("Vom Programm 'Sudoku' erzeugte Aufgaben", IO.File.ReadAllText(gemein).TrimStart())
        frm.DateiLesen(gemein)
        Assert.NotEmpty(CType(Feld(frm, "aufgaben"), String()))
        For Each s As Form1.Schwierigkeit In Feld(frm, "schwierk")
            ' The shared file must contain no task rated ambiguous or faulty.
            Assert.NotEqual(Form1.Schwierigkeit.mehrd, s)
            Assert.NotEqual(Form1.Schwierigkeit.fehler, s)
        Next

        ' Getrennt: jede Datei nimmt nur Aufgaben ihrer Schwierigkeit auf.
        Dim dateien() As String = {IO.Path.GetTempFileName(), IO.Path.GetTempFileName(), IO.Path.GetTempFileName()}
        FeldSetzen(frm, "erzeugTrivial", dateien(0))
        FeldSetzen(frm, "erzeugLeicht", dateien(1))
        FeldSetzen(frm, "erzeugSchwer", dateien(2))
        Einstellen(frm, Form1.ErzeugModus.separat)
        ErzeugenBisAufgabe(frm, dateien)
        Dim anzahl As Integer = 0
        For nr As Integer = 0 To 2
            frm.DateiLesen(dateien(nr))
            Dim schwierk() As Form1.Schwierigkeit = Feld(frm, "schwierk")
            For i As Integer = 0 To CType(Feld(frm, "aufgaben"), String()).Length - 1
                anzahl += 1
                ' The file index is cast to Schwierigkeit: 0 trivial, 1 leicht, 2 schwer. Only the
                ' third file may also hold tasks rated ablauf.
                If nr < 2 Or schwierk(i) <> Form1.Schwierigkeit.ablauf Then Assert.Equal(CType(nr, Form1.Schwierigkeit), schwierk(i))
            Next
        Next
        ' At least one task must have landed in one of the three files.
        Assert.NotEqual(0, anzahl)
    End Sub

    <Fact>
    Public Sub Anhalten_vor_einer_Aufgabe_schreibt_keine_leere_Aufgabe()
        Dim frm As Form1 = NeuesForm1()
        Dim gemein As String = IO.Path.GetTempFileName()
        FeldSetzen(frm, "erzeugGemein", gemein)
        Einstellen(frm, Form1.ErzeugModus.gemein)
        ' A 1 ms tick clears erzeugLaeuft almost at once, so generation is stopped before it can
        ' finish a task.
        Dim uhr As New Timer With {.Interval = 1}
        AddHandler uhr.Tick, Sub() FeldSetzen(frm, "erzeugLaeuft", False)
        uhr.Start()
        Aufruf(frm, GetType(Form1), "Erzeugen")
        uhr.Stop()
        ' The test treats an entry containing "Versuch" as a task record written without a
        ' finished task.
        Assert.DoesNotContain("Versuch", IO.File.ReadAllText(gemein))
    End Sub
End Class
