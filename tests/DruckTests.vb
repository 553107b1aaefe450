Imports System.Drawing.Printing

Public Class DruckTests
    Inherits FensterTest

    ''' <summary>
    ''' Druckt jede Seite auf ein Bild statt auf einen Drucker.
    ''' </summary>
    Private Class BildDrucker
        Inherits PrintController
        ''' <summary>
        ''' One bitmap per page, in the order the pages were started.
        ''' </summary>
        Friend ReadOnly Seiten As New List(Of Bitmap)

        ''' <summary>
        ''' The returned Graphics belongs to a fresh white 850 by 1100 bitmap. Whatever the page
        ''' handler draws for this page therefore lands in that bitmap instead of on a printer.
        ''' </summary>
        Public Overrides Function OnStartPage(ByVal document As PrintDocument, ByVal e As PrintPageEventArgs) As Graphics
            Dim seite As New Bitmap(850, 1100)
            Seiten.Add(seite)
            Dim g As Graphics = Graphics.FromImage(seite)
            g.Clear(Color.White)
            Return g
        End Function
    End Class

    ''' <summary>
    ''' Wählt in Form4 die Anzeige oder die Datei, bestätigt den Druckerdialog (Mono druckt dann auf den
    ''' Standarddrucker) und schließt die Vorschau; danach druckt PrintDocument1, wie btnDruck_Click es
    ''' eingerichtet hat, auf Bilder.
    ''' </summary>
    Private Function Drucken(ByVal frm As Form1, ByVal datei As Boolean) As List(Of Bitmap)
        ' The answers are nested in the order the windows appear: Form4, then the printer dialog
        ' it opens, then the preview. Each answerer is armed just before the action that opens its
        ' window.
        Beantworten(Of Form4)(Sub(frm4)
                                  frm4.radAnzeige.Checked = Not datei
                                  frm4.radDatei.Checked = datei
                                  ' frm4 is excluded because it is itself a Form and would
                                  ' otherwise be picked instead of the printer dialog.
                                  Beantworten(Of Form)(Sub(dialog)
                                                           ' The preview is only awaited here, because it opens
                                                           ' after the printer dialog is accepted.
                                                           Beantworten(Of PrintPreviewDialog)(Sub(vorschau) vorschau.Close())
                                                           dialog.AcceptButton.PerformClick()
                                                       End Sub, frm4)
                                  frm4.btnOK.PerformClick()
                              End Sub)
        frm.btnDruck.PerformClick()
        ' PrintDocument1 keeps the setup made by btnDruck_Click, so printing it again yields the
        ' pages without any dialog.
        Return NochmalDrucken(frm)
    End Function

    Private Function NochmalDrucken(ByVal frm As Form1) As List(Of Bitmap)
        Dim drucker As New BildDrucker
        ' Swapping the PrintController makes Print render through BildDrucker instead of a printer
        ' or a preview.
        frm.PrintDocument1.PrintController = drucker
        frm.PrintDocument1.Print()
        Return drucker.Seiten
    End Function

    ''' <summary>
    ''' Der Text steht bei (x, y) fett in der Schriftgröße, und daneben bis x = 400 nichts.
    ''' </summary>
    Private Sub TextPruefen(ByVal seite As Bitmap, ByVal text As String, ByVal x As Integer, ByVal y As Integer, _
            Optional ByVal groesse As Single = 12)
        ' The reference image is drawn with the same font family, bold style and size. The pixel
        ' comparison therefore only passes if the program draws the text identically at the same
        ' point.
        Dim soll As New Bitmap(seite.Width, seite.Height)
        Using g As Graphics = Graphics.FromImage(soll)
            g.Clear(Color.White)
            g.DrawString(text, New Font(FontFamily.GenericSansSerif, groesse, FontStyle.Bold), Brushes.Black, x, y)
        End Using
        ' The checked band is x from 0 to 399 and 20 rows from y, so any other ink in that band
        ' fails. For example, the title at y 50 checks rows 50 to 69.
        For px As Integer = 0 To 399
            For py As Integer = y To y + 19
                Assert.True(soll.GetPixel(px, py) = seite.GetPixel(px, py), text & " bei " & px & "/" & py)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Im Gitter mit der linken oberen Ecke (150, oben) steht in jedem vorgegebenen Feld etwas und
    ''' in jedem leeren nichts.
    ''' </summary>
    Private Sub GitterPruefen(ByVal seite As Bitmap, ByVal oben As Integer, ByVal aufgabe As String)
        For i As Integer = 0 To 80
            Dim beschrieben As Boolean = False
            ' Cells are 40 pixels square starting at x 150. Offsets 3 to 37 keep clear of the grid
            ' lines. For example, cell 10 (row 1, column 1) scans x 193 to 227 and y from oben+43
            ' to oben+77.
            For x As Integer = 150 + (i Mod 9) * 40 + 3 To 150 + (i Mod 9) * 40 + 37
                For y As Integer = oben + (i \ 9) * 40 + 3 To oben + (i \ 9) * 40 + 37
                    ' A pixel darker than brightness 0.5 counts as written.
                    If seite.GetPixel(x, y).GetBrightness() < 0.5 Then beschrieben = True
                Next
            Next
            Assert.True(beschrieben = (aufgabe(i) <> " "c), "Feld " & i)
        Next
    End Sub

    <Fact>
    Public Sub Druck_der_Anzeige_gibt_eine_Seite_mit_Schwierigkeit_und_Vorgaben()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        ' The player's 5 in cell 1 must not be printed: the grid check below expects exactly the
        ' givens of AufgLeicht.
        Klick(frm, 1, 5)
        Dim seiten As List(Of Bitmap) = Drucken(frm, False)
        Assert.Equal(1, seiten.Count)
        TextPruefen(seiten(0), "Sudoku-Aufgabe", 100, 50, 16)
        TextPruefen(seiten(0), "Schwierigkeitsgrad: leicht", 100, 120)
        ' Without a file, the single task's grid sits at y 170, 50 pixels below the rating line.
        GitterPruefen(seiten(0), 170, AufgLeicht)
    End Sub

    <Fact>
    Public Sub Druck_der_Datei_gibt_zwei_Aufgaben_je_Seite_und_beginnt_jedes_Mal_vorn()
        Dim frm As Form1 = NeuesForm1()
        Dim aufgaben() As String = {AufgTrivial, AufgLeicht, AufgSchwer, AufgMehrd, AufgFehler}
        frm.DateiLesen(TempDatei(aufgaben))
        FeldSetzen(frm, "aufgNr", 1)
        frm.Anzeigen()
        For durchgang As Integer = 1 To 2
            ' The second pass reprints the same document without the dialogs. It checks that
            ' printing starts again from the first task rather than continuing after the last one.
            Dim seiten As List(Of Bitmap) = If(durchgang = 1, Drucken(frm, True), NochmalDrucken(frm))
            ' Five tasks at two per page make three pages. The upper rating is at (100, 75) with
            ' its grid at 125, except on page one, where the title pushes it to 120 and 170. The
            ' lower one is at x 150, 450 pixels further down.
            Assert.Equal(3, seiten.Count)
            TextPruefen(seiten(0), "Schwierigkeitsgrad: trivial", 100, 120)
            GitterPruefen(seiten(0), 170, AufgTrivial)
            TextPruefen(seiten(0), "Schwierigkeitsgrad: leicht", 150, 570)
            GitterPruefen(seiten(0), 620, AufgLeicht)
            TextPruefen(seiten(1), "Schwierigkeitsgrad: schwer", 100, 75)
            GitterPruefen(seiten(1), 125, AufgSchwer)
            TextPruefen(seiten(1), "Schwierigkeitsgrad: mehrdeutig", 150, 525)
            GitterPruefen(seiten(1), 575, AufgMehrd)
            TextPruefen(seiten(2), "Schwierigkeitsgrad: fehlerhaft", 100, 75)
            GitterPruefen(seiten(2), 125, AufgFehler)
            ' The empty lower half of the last page must stay blank, so Space(81) expects nothing
            ' in any cell.
            GitterPruefen(seiten(2), 575, Space(81))
        Next
    End Sub

    ''' <summary>
    ''' Die Anzahl kommt in Form4, der Druckerdialog wird geschlossen; gedruckt wird auf Bilder.
    ''' </summary>
    <Fact>
    Public Sub Druck_der_Datei_mit_zu_grosser_oder_ungueltiger_Anzahl_druckt_alle_Aufgaben()
        Dim frm As Form1 = NeuesForm1()
        frm.DateiLesen(TempDatei(AufgTrivial, AufgLeicht, AufgSchwer))
        FeldSetzen(frm, "aufgNr", 1)
        frm.Anzeigen()
        ' "x" is not a number and 9 exceeds the three loaded tasks; both are expected to print
        ' every task.
        For Each anzahl As String In {"x", "9"}
            Beantworten(Of Form4)(Sub(frm4)
                                      frm4.radDatei.Checked = True
                                      frm4.tbAnzAufg.Text = anzahl
                                      ' The printer dialog is closed, not accepted, so the pages
                                      ' come only from NochmalDrucken.
                                      Beantworten(Of Form)(Sub(dialog) dialog.Close(), frm4)
                                      frm4.btnOK.PerformClick()
                                  End Sub)
            frm.btnDruck.PerformClick()
            Dim seiten As List(Of Bitmap) = NochmalDrucken(frm)
            ' With three tasks the expected output is two pages. Page one's lower half holds task
            ' 2 at 620 and page two starts with task 3 at 125.
            Assert.Equal(2, seiten.Count)
            GitterPruefen(seiten(0), 620, AufgLeicht)
            GitterPruefen(seiten(1), 125, AufgSchwer)
        Next
    End Sub
End Class
