' A settings dialog where the user picks either one shared output file or separate files for each
' ticked category (chkTrivial, chkLeicht, chkSchwer), or picks one radio option from radBeliebig
' to radSchwer with an optional start value. The caller sets schwier1 and schwier2 before showing
' the form. Form5_Load turns them into checkbox and radio states, and btnOK_Click checks the
' paths, writes both fields back and closes with DialogResult.OK. Every mode control's Click
' handler calls Aktivieren, so only the inputs of the chosen mode stay enabled. The start value
' box is filtered to digits as the user types.
Imports System.IO

Public Class Form5
    Inherits System.Windows.Forms.Form

#Region " Deklarationen "


    ''' <summary>
    ''' Bit mask read and written by this form: 1 stands for chkTrivial, 2 for chkLeicht, 4 for
    ''' chkSchwer, so 5 means chkTrivial and chkSchwer are ticked.
    ''' </summary>
    Public schwier1 As Integer ' Kennzahl für eine Kombination der vorgegebenen Schwierigkeitsgrade
    ''' <summary>
    ''' Values 1 to 4 select radBeliebig, radTrivial, radLeicht or radSchwer. Any other value leaves
    ''' every radio as the designer set it.
    ''' </summary>
    Public schwier2 As Integer ' für die Angabe des Anforderungsgrades beim Erzeugen

#End Region         'Form5 Deklarationen

    ''' <summary>
    ''' Each bit is tested on its own with And, so any combination from 0 to 7 is restored. A
    ''' checkbox whose bit is clear is not unchecked here.
    ''' </summary>
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If (schwier1 And 1) = 1 Then chkTrivial.Checked = True
        If (schwier1 And 2) = 2 Then chkLeicht.Checked = True
        If (schwier1 And 4) = 4 Then chkSchwer.Checked = True
        If schwier2 = 1 Then radBeliebig.Checked = True
        If schwier2 = 2 Then radTrivial.Checked = True
        If schwier2 = 3 Then radLeicht.Checked = True
        If schwier2 = 4 Then radSchwer.Checked = True
    End Sub 'Form5_Load

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim FI As FileInfo

        ' An empty name is rejected before FileInfo is built, because FileInfo cannot be
        ' constructed from an empty string. Only the folder must exist, so the file itself may
        ' still be new.
        If radGemein.Checked Then
            If tbDateiGemein.Text.Length = 0 Then
                MsgBox("Dateiname fehlt")
                tbDateiGemein.Focus()
                Exit Sub
            End If
            FI = New FileInfo(tbDateiGemein.Text)
            If Not FI.Directory.Exists() Then
                MsgBox("Pfad existiert nicht")
                tbDateiGemein.Focus()
                Exit Sub
            End If
        End If

        ' A file box is checked only in separate mode and only for a ticked category. The first
        ' failure focuses its box and leaves the dialog open.
        If radSeparat.Checked And chkTrivial.Checked Then
            If tbDateiTrivial.Text.Length = 0 Then
                MsgBox("Dateiname fehlt")
                tbDateiTrivial.Focus()
                Exit Sub
            End If
            FI = New FileInfo(tbDateiTrivial.Text)
            If Not FI.Directory.Exists() Then
                MsgBox("Pfad existiert nicht")
                tbDateiTrivial.Focus()
                Exit Sub
            End If
        End If

        If radSeparat.Checked And chkLeicht.Checked Then
            If tbDateiLeicht.Text.Length = 0 Then
                MsgBox("Dateiname fehlt")
                tbDateiLeicht.Focus()
                Exit Sub
            End If
            FI = New FileInfo(tbDateiLeicht.Text)
            If Not FI.Directory.Exists() Then
                MsgBox("Pfad existiert nicht")
                tbDateiLeicht.Focus()
                Exit Sub
            End If
        End If

        If radSeparat.Checked And chkSchwer.Checked Then
            If tbDateiSchwer.Text.Length = 0 Then
                MsgBox("Dateiname fehlt")
                tbDateiSchwer.Focus()
                Exit Sub
            End If
            FI = New FileInfo(tbDateiSchwer.Text)
            If Not FI.Directory.Exists() Then
                MsgBox("Pfad existiert nicht")
                tbDateiSchwer.Focus()
                Exit Sub
            End If
        End If

        ' The mask is rebuilt from zero, so unticked boxes drop out. For example, chkLeicht plus
        ' chkSchwer gives 2 + 4 = 6, which Form5_Load decodes back the same way.
        schwier1 = 0
        If chkTrivial.Checked Then schwier1 += 1
        If chkLeicht.Checked Then schwier1 += 2
        If chkSchwer.Checked Then schwier1 += 4
        ' If no radio in this group is checked, schwier2 keeps the value it had on entry.
        If radBeliebig.Checked Then schwier2 = 1
        If radTrivial.Checked Then schwier2 = 2
        If radLeicht.Checked Then schwier2 = 3
        If radSchwer.Checked Then schwier2 = 4

        ' An empty start value becomes "0", so the caller always finds a number. The digit filter
        ' lets "0" through unchanged.
        If tbStartwert.Text.Length = 0 Then tbStartwert.Text = "0"

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub ' Btn_Ok Click


    ' mit Klick von RadioButton oder CheckBox usw. feststellen, welches Eingabefeld enabled sein soll
    Public Sub Aktivieren()
        ' Bediente is reused for each mode radio in turn: radGemein, then radSeparat, then
        ' radGlAnzeig.
        Dim Bediente As Boolean

        Bediente = radGemein.Checked
        tbDateiGemein.Enabled = Bediente
        btnGemein.Enabled = Bediente

        Bediente = radSeparat.Checked
        chkTrivial.Enabled = Bediente
        chkLeicht.Enabled = Bediente
        chkSchwer.Enabled = Bediente

        ' A per-category file box and its browse button need both separate mode and their own
        ' checkbox.
        Dim Auswahl As Boolean
        Auswahl = chkTrivial.Checked
        tbDateiTrivial.Enabled = Bediente And Auswahl
        btnTrivial.Enabled = Bediente And Auswahl

        Auswahl = chkLeicht.Checked
        tbDateiLeicht.Enabled = Bediente And Auswahl
        btnLeicht.Enabled = Bediente And Auswahl

        Auswahl = chkSchwer.Checked
        tbDateiSchwer.Enabled = Bediente And Auswahl
        btnSchwer.Enabled = Bediente And Auswahl

        ' The radio group and the start value option are usable only while radGlAnzeig is checked.
        ' The start value box also needs chkStartwert.
        Bediente = radGlAnzeig.Checked
        radBeliebig.Enabled = Bediente
        radTrivial.Enabled = Bediente
        radLeicht.Enabled = Bediente
        radSchwer.Enabled = Bediente
        chkStartwert.Enabled = Bediente

        Auswahl = chkStartwert.Checked
        tbStartwert.Enabled = Bediente And Auswahl
    End Sub 'Aktivieren

    ''' <summary>
    ''' By the time Click is raised, the control's Checked value already reflects the click, so
    ''' Aktivieren sees the new state.
    ''' </summary>
    Private Sub chkTrivial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTrivial.Click
        Aktivieren()
    End Sub 'chkTrivial_Click

    Private Sub chkLeicht_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLeicht.Click
        Aktivieren()
    End Sub 'chkLeicht_Click

    Private Sub chkSchwer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSchwer.Click
        Aktivieren()
    End Sub 'chkSchwer_Click

    Private Sub chkStartwert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStartwert.Click
        Aktivieren()
    End Sub 'chkStartwert_Click

    Private Sub radGemein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGemein.Click
        Aktivieren()
    End Sub 'radGemein_Click

    Private Sub radSeparat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSeparat.Click
        Aktivieren()
    End Sub 'radSeparat_Click

    Private Sub radGlAnzeig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGlAnzeig.Click
        Aktivieren()
    End Sub 'radGlAnzeig_Click

    ''' <summary>
    ''' Dateiauswahl returns Nothing on cancel, and VB treats Nothing and an empty string as equal
    ''' here, so the box keeps its old text.
    ''' </summary>
    Private Sub btnGemein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGemein.Click
        Dim Dateiname As String = Dateiauswahl(tbDateiGemein.Text)
        If Dateiname <> Nothing Then tbDateiGemein.Text = Dateiname
    End Sub 'btnGemein_Click

    Private Sub btnTrivial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrivial.Click
        Dim Dateiname As String = Dateiauswahl(tbDateiTrivial.Text)
        If Dateiname <> Nothing Then tbDateiTrivial.Text = Dateiname
    End Sub 'btnTrivial_Click

    Private Sub btnLeicht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeicht.Click
        Dim Dateiname As String = Dateiauswahl(tbDateiLeicht.Text)
        If Dateiname <> Nothing Then tbDateiLeicht.Text = Dateiname
    End Sub 'btnLeicht_Click

    Private Sub btnSchwer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchwer.Click
        Dim Dateiname As String = Dateiauswahl(tbDateiSchwer.Text)
        If Dateiname <> Nothing Then tbDateiSchwer.Text = Dateiname
    End Sub 'btnSchwer_Click

    ''' <summary>
    ''' Opens the shared SaveFileDialog1 prefilled with the current text. Only an OK result yields a
    ''' path.
    ''' </summary>
    Public Function Dateiauswahl(ByVal dateiname As String) As String
        ' Dateinamen vom Benutzer erfragen
        SaveFileDialog1.FileName = dateiname

        SaveFileDialog1.Title = "Datei zum Speichern der zu erzeugenden Aufgaben"
        Dim Ergebnis As DialogResult = SaveFileDialog1.ShowDialog()
        If Ergebnis = Windows.Forms.DialogResult.OK Then
            Return SaveFileDialog1.FileName
        Else : Return Nothing
        End If
    End Function 'Dateiauswahl

    ''' <summary>
    ''' Removes non-digit characters one at a time until only digits remain. For example, "1a2b"
    ''' becomes "12b" and then "12".
    ''' </summary>
    Private Sub tbStartwert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbStartwert.TextChanged
        Dim i, j As Integer
        Dim t As String
        t = tbStartwert.Text
        Do
            ' von links nach rechts fortlaufend prüfen, ob ein Zeichen keine Ziffer ist
            i = t.Length
            ' If no character breaks the loop, j ends equal to i. An empty string gives i = 0 and
            ' j = 0, so the loop exits at once.
            For j = 0 To i - 1
                If t.Chars(j) < "0"c Or t.Chars(j) > "9"c Then Exit For
            Next
            ' Falls aufgehört wurde, weil alle Zeichen geprüft sind, dann war alles ok und die Schleife kann verlassen werden
            If j = i Then Exit Do
            ' in allen anderen Fällen das als nicht zulässig erkannte Zeichen ausfiltern
            t = t.Substring(0, j) & t.Substring(j + 1)
        Loop
        ' prüfend geändertes Feld zurückkopieren
        tbStartwert.Text = t
    End Sub 'tbStartwert_TextChanged

End Class 'Form5
