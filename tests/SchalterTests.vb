''' <summary>
''' Tracks which buttons are enabled through one cycle. Digits on an empty board enable Fix. Fixing
''' enables saving and printing. A further entry enables Anfang, which returns to the fixed givens.
''' Neu clears the board, the title and the buttons.
''' </summary>
Public Class SchalterTests
    Inherits FensterTest

    <Fact>
    Public Sub Fixieren_Ruecksetzen_und_Neu()
        Dim frm As Form1 = NeuesForm1()
        frm.btnNeu.PerformClick()
        Assert.False(frm.btnFix.Enabled)
        Klick(frm, 0, 5)
        Klick(frm, 10, 3)
        Assert.True(frm.btnFix.Enabled)
        Assert.False(frm.btnAnfang.Enabled)
        Assert.False(frm.btnDruck.Enabled)

        frm.btnFix.PerformClick()
        Assert.False(frm.btnFix.Enabled)
        Assert.True(frm.btnSpeichern.Enabled)
        Assert.True(frm.btnDruck.Enabled)
        Klick(frm, 80, 9)
        Assert.True(frm.btnAnfang.Enabled)

        frm.btnAnfang.PerformClick()
        ' Only the fixed 5 in cell 0 and 3 in cell 10 remain; the 9 entered in cell 80 after
        ' fixing is gone.
        Dim erwartet As String = "5" & New String("0"c, 9) & "3" & New String("0"c, 70)
        Assert.Equal(erwartet, Brett(frm))
        Assert.False(frm.btnAnfang.Enabled)

        frm.DateiLesen(TempDatei(AufgTrivial))
        frm.Text = "Titel"
        frm.btnNeu.PerformClick()
        Assert.Equal(New String("0"c, 81), Brett(frm))
        Assert.Equal("Sudoku", frm.Text)
        Assert.False(frm.btnNeu.Enabled)
        Assert.False(frm.btnDruck.Enabled)
    End Sub
End Class
