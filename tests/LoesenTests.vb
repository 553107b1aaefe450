''' <summary>
''' Checks the solve button at its three strengths, and the trial solver LoesVersuch, which must
''' report mehrd for a task with several solutions and fehler for one with none.
''' </summary>
Public Class LoesenTests
    Inherits FensterTest

    <Fact>
    Public Sub Loesen_trivial_leicht_und_komplett()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        frm.rdTrivial.Checked = True
        frm.btnLoesen.PerformClick()
        ' The trivial level must leave empty cells in the sample, so the leicht level that follows
        ' has work left to do.
        Assert.Contains("0", Brett(frm))
        frm.rdLeicht.Checked = True
        frm.btnLoesen.PerformClick()
        Assert.Equal(LoesLeicht, Brett(frm))

        frm.DateiLesen(TempDatei(AufgSchwer))
        FeldSetzen(frm, "aufgNr", 1)
        frm.Anzeigen()
        frm.rdLeicht.Checked = True
        frm.btnLoesen.PerformClick()
        ' leicht stalls on AufgSchwer, and only the complete level reaches the full solution.
        Assert.Contains("0", Brett(frm))
        frm.rdKompl.Checked = True
        frm.btnLoesen.PerformClick()
        Assert.Equal(LoesSchwer, Brett(frm))
    End Sub

    <Fact>
    Public Sub Probieren_erkennt_Mehrdeutigkeit_und_fehlende_Loesung()
        Dim frm As New Form1
        ' A Form1 that has never been shown is enough for LoesVersuch; it is disposed by hand at
        ' the end.
        Assert.Equal(Form1.Ergebnis.mehrd, frm.LoesVersuch(frm.AufgabeStringZuArray(AufgMehrd), 5))
        ' Die 3 im letzten Feld widerspricht keinem Nachbarn, erst das Probieren zeigt den Widerspruch.
        Dim ohneLoesung As String = AufgSchwer.Substring(0, 80) & "3"
        Assert.Equal(Form1.Ergebnis.fehler, frm.LoesVersuch(frm.AufgabeStringZuArray(ohneLoesung), 5))
        frm.Dispose()
    End Sub
End Class
