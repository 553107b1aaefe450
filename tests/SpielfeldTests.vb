''' <summary>
''' Tests Panel1's mouse and paint handlers on the built-in sample. Klick works out where a small
''' candidate digit sits inside a cell and calls OnMouseDown by reflection. The painting tests swap
''' the private Graphics field graph for one drawing on a bitmap, so pixels can be read back.
''' </summary>
Public Class SpielfeldTests
    Inherits FensterTest

    <Fact>
    Public Sub Linksklick_setzt_eine_Ziffer_und_ein_Klick_auf_sie_loescht_sie()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        Klick(frm, 1, 5)
        Assert.Equal(5, CType(Feld(frm, "loes"), Integer())(1))
        ' A click on a different candidate in the same filled cell clears the cell rather than
        ' replacing the digit, so the board returns to the sample.
        Klick(frm, 1, 9)
        Assert.Equal(Ziffern(AufgLeicht), Brett(frm))
    End Sub

    <Fact>
    Public Sub Loeschen_einer_falschen_Ziffer_laesst_keine_gefundenen_Werte_daraus_stehen()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        ' Die Nachbarn erlauben die 1 in Feld 2, die Lösung nicht.
        Klick(frm, 2, 1)
        ' Naked singles are turned on while the wrong 1 stands. When the 1 is removed, every value
        ' still in bek must match the solution, so nothing derived from it may remain.
        frm.chk01NakSing.Checked = True
        Klick(frm, 2, 1)
        Assert.Equal(Ziffern(AufgLeicht), Brett(frm))
        Dim bek() As Integer = Feld(frm, "bek")
        For i As Integer = 0 To 80
            If bek(i) > 0 Then Assert.Equal(Val(LoesLeicht(i)), bek(i))
        Next
    End Sub

    <Fact>
    Public Sub Ziffer_eines_Nachbarn_wird_abgewiesen()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        ' Feld 0 hält die 4; die Warnung läuft über den Ersatz für winmm.dll.
        Klick(frm, 1, 4)
        Assert.Equal(Ziffern(AufgLeicht), Brett(frm))
    End Sub

    <Fact>
    Public Sub Rechtsklick_schaltet_Ausschluss_nur_ohne_Feldauswahl()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        Dim aus() As Integer = Feld(frm, "aus")
        ' While chk00Einschr is on, a right click changes nothing. Once it is off, each right
        ' click toggles digit 5's bit in aus: 1 << (5 - 1) = 16.
        Klick(frm, 1, 5, MouseButtons.Right)
        Assert.Equal(0, aus(1))
        frm.chk00Einschr.Checked = False
        Klick(frm, 1, 5, MouseButtons.Right)
        Assert.Equal(16, aus(1))
        Klick(frm, 1, 5, MouseButtons.Right)
        Assert.Equal(0, aus(1))
        Assert.Equal(Ziffern(AufgLeicht), Brett(frm))
    End Sub

    <Fact>
    Public Sub Neuzeichnen_des_Panels_zeichnet_das_Spielfeld()
        Dim frm As Form1 = NeuesForm1()
        Dim bild As New Bitmap(50, 50)
        Dim g As Graphics = Graphics.FromImage(bild)
        g.Clear(Color.White)
        ' graph is replaced before painting, so the field lands on the 50 by 50 bitmap. Pixel (5,
        ' 5) inside the first cell must be Beige.
        FeldSetzen(frm, "graph", g)
        Aufruf(frm.Panel1, GetType(Control), "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 50, 50)))
        Assert.Equal(Color.Beige.ToArgb(), bild.GetPixel(5, 5).ToArgb())
    End Sub

    <Fact>
    Public Sub Kandidaten_stehen_in_ihrer_eigenen_Zelle()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        Dim waag As Integer = Feld(frm, "waag")
        Dim senk As Integer = Feld(frm, "senk")
        ' Nine cells plus one pixel for the closing grid line.
        Dim bild As New Bitmap(9 * waag + 1, 9 * senk + 1)
        Dim g As Graphics = Graphics.FromImage(bild)
        g.Clear(Color.White)
        FeldSetzen(frm, "graph", g)
        frm.VariableZahlen()
        Dim loes() As Integer = Feld(frm, "loes")
        For i As Integer = 0 To 80
            Dim beschrieben As Boolean = False
            ' Only interior pixels are scanned, so grid lines do not count as ink. Each empty cell
            ' must show candidates and each filled cell none.
            For x As Integer = (i Mod 9) * waag + 1 To (i Mod 9 + 1) * waag - 1
                For y As Integer = (i \ 9) * senk + 1 To (i \ 9 + 1) * senk - 1
                    If bild.GetPixel(x, y).GetBrightness() < 0.5 Then beschrieben = True
                Next
            Next
            Assert.True(beschrieben = (loes(i) = 0), "Feld " & i)
        Next
    End Sub
End Class
