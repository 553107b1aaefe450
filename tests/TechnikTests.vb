''' <summary>
''' Turns on each solving technique on its own for two tasks where it finds something. It then
''' checks that every value in bek equals the solution and that no bit in aus removes the solution's
''' digit; bit d-1 stands for digit d. The checkboxes are expected to apply their technique as soon
''' as they are checked.
''' </summary>
Public Class TechnikTests
    Inherits FensterTest

    ' Auf beiden Aufgaben findet jede der acht Techniken allein etwas.
    Private Shared ReadOnly Aufgaben() As String = { _
        "6249 3 81 7 8   3    174 2 56 74   3   519   9   26 74 5 687    8   5 1 74 2 1856", _
        "  43   62 9 71   4 56284 7 9 185   3 3  4  9 5   371 6 8 16952 7   28 3 62   34  "}
    Private Shared ReadOnly Loesungen() As String = { _
        "624953781175862439893174625562748193437519268918326574351687942286495317749231856", _
        "174395862298716354356284971961852743837641295542937186483169527715428639629573418"}

    <Theory>
    <InlineData("chk01NakSing")>
    <InlineData("chk02HiSing")>
    <InlineData("chk03BlZlSp")>
    <InlineData("chk04BlBl")>
    <InlineData("chk05NakPairs")>
    <InlineData("chk06HiTrip")>
    <InlineData("chk07XWing")>
    <InlineData("chk08SwFish")>
    Public Sub Technik_allein_findet_nur_Werte_und_Ausschluesse_der_Loesung(ByVal name As String)
        Dim frm As Form1 = NeuesForm1()
        frm.DateiLesen(TempDatei(Aufgaben))
        ' The checkbox is looked up by name in frm.Controls, so it must sit directly on the form.
        Dim chk As CheckBox = frm.Controls(name)
        For nr As Integer = 1 To Aufgaben.Length
            FeldSetzen(frm, "aufgNr", nr)
            frm.Anzeigen()
            chk.Checked = True
            Dim bek() As Integer = Feld(frm, "bek")
            Dim aus() As Integer = Feld(frm, "aus")
            Dim gefunden As Boolean = False
            For i As Integer = 0 To 80
                Dim soll As Integer = Val(Loesungen(nr - 1)(i))
                If bek(i) > 0 Then gefunden = True : Assert.Equal(soll, bek(i))
                ' For example, if the solution digit is 7, bit 1 << 6 = 64 must be clear in aus.
                If aus(i) > 0 Then gefunden = True : Assert.Equal(0, aus(i) And (1 << (soll - 1)))
            Next
            ' A technique that finds nothing would make this test prove nothing, so at least one
            ' find is required.
            Assert.True(gefunden, "Aufgabe " & nr)
            ' The box is cleared before the next task is shown, so the next check again covers
            ' this technique alone.
            chk.Checked = False
        Next
    End Sub

    <Fact>
    Public Sub NakedPairs_schliesst_auch_in_Feldern_vor_dem_Paar_aus()
        Dim frm As Form1 = NeuesForm1()
        frm.festesBeispiel()
        frm.chk05NakPairs.Checked = True
        Dim aus() As Integer = Feld(frm, "aus")
        ' Das Paar 1/8 des zweiten Blocks steht in den Feldern 22 und 23; Feld 3 davor verliert beide.
        Assert.Equal(1 Or 128, aus(3))
        For i As Integer = 0 To 80
            Assert.Equal(0, aus(i) And (1 << (Val(LoesLeicht(i)) - 1)))
        Next
    End Sub
End Class
