''' <summary>
''' Sends F1 to Form1 and checks the help window Form3: both text labels contain line feeds and no
''' "$$" markers, and each listed picture box has an image.
''' </summary>
Public Class HilfeTests
    Inherits FensterTest

    <Fact>
    Public Sub F1_oeffnet_die_Hilfe_mit_Zeilenumbruechen_und_Bildern()
        Dim frm As Form1 = NeuesForm1()
        Aufruf(frm, GetType(Control), "OnKeyDown", New KeyEventArgs(Keys.F1))
        ' DoEvents lets the help window open before OpenForms is searched; Single fails if there
        ' is none or more than one.
        Application.DoEvents()
        Dim frm3 As Form3 = Application.OpenForms.OfType(Of Form3)().Single()
        For Each text As String In {frm3.Label1.Text, frm3.Label111.Text}
            Assert.Contains(vbLf, text)
            Assert.DoesNotContain("$$", text)
        Next
        For Each nr As Integer In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 21, 22}
            Assert.NotNull(CType(frm3.Controls.Find("PictureBox" & nr, True).Single(), PictureBox).Image)
        Next
    End Sub
End Class
