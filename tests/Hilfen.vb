Imports System.Reflection

''' <summary>
''' Hilfen der Tests: Form1 unter Xvfb anzeigen, ihre privaten Felder lesen und setzen, ihre
''' privaten Routinen aufrufen und Mausklicks auf das Spielfeld geben.
''' </summary>
Friend Module Hilfen
    Friend Const AufgTrivial As String = "53  7    6  195    98    6 8   6   34  8 3  17   2   6 6    28    419  5    8  79"
    ''' <summary>
    ''' Das im Programm eingebaute Beispiel (festesBeispiel).
    ''' </summary>
    Friend Const AufgLeicht As String = "4   9  8    5  7  6237   4  49    73         76    92  3   2415  2  6    1  5   7"
    Friend Const LoesLeicht As String = "457293186198564732623781549249615873381927654765438921936872415572146398814359267"
    Friend Const AufgSchwer As String = "8          36      7  9 2   5   7       457     1   3   1    68  85   1  9    4  "
    Friend Const LoesSchwer As String = "812753649943682175675491283154237896369845721287169534521974368438526917796318452"
    Friend ReadOnly AufgMehrd As String = "123456789" & Space(72)
    ''' <summary>
    ''' Kein Wert doppelt, aber im Block unten rechts bleibt für drei Felder nur die 1.
    ''' </summary>
    Friend ReadOnly AufgFehler As String = Space(68) & "123456789" & Space(4)

    Private Const Privat As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance

    Friend Function NeuesForm1() As Form1
        Dim frm As New Form1
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Friend Function Feld(ByVal frm As Object, ByVal name As String) As Object
        Return frm.GetType().GetField(name, Privat).GetValue(frm)
    End Function

    Friend Sub FeldSetzen(ByVal frm As Object, ByVal name As String, ByVal wert As Object)
        frm.GetType().GetField(name, Privat).SetValue(frm, wert)
    End Sub

    ''' <summary>
    ''' Ruft eine (auch private) Routine auf; eine Ausnahme darin kommt unverpackt heraus.
    ''' </summary>
    Friend Function Aufruf(ByVal obj As Object, ByVal typ As Type, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return typ.GetMethod(name, Privat).Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Klick mit der Taste auf die kleine Ziffer im Feld index, wie Panel1_MouseDown sie anordnet.
    ''' </summary>
    Friend Sub Klick(ByVal frm As Form1, ByVal index As Integer, ByVal ziffer As Integer, _
            Optional ByVal taste As MouseButtons = MouseButtons.Left)
        Dim x As Integer = (index Mod 9) * Feld(frm, "waag") + 11 + ((ziffer - 1) Mod 3) * 7 + 2
        Dim y As Integer = (index \ 9) * Feld(frm, "senk") + 3 + ((ziffer - 1) \ 3) * 11 + 3
        Aufruf(frm.Panel1, GetType(Control), "OnMouseDown", New MouseEventArgs(taste, 1, x, y, 0))
    End Sub

    Friend Function Brett(ByVal frm As Form1) As String
        Return String.Join("", CType(Feld(frm, "loes"), Integer()))
    End Function

    ''' <summary>
    ''' Eine Aufgabe als Ziffernfolge, 0 für ein leeres Feld, wie Brett sie liefert.
    ''' </summary>
    Friend Function Ziffern(ByVal aufgabe As String) As String
        Return aufgabe.Replace(" ", "0")
    End Function

    ''' <summary>
    ''' Sobald ein Fenster vom Typ T offen ist (etwa ein modaler Dialog), bekommt antwort es einmal;
    ''' Form1 und ausser bleiben unbeachtet.
    ''' </summary>
    Friend Sub Beantworten(Of T As Form)(ByVal antwort As Action(Of T), Optional ByVal ausser As Form = Nothing)
        Dim uhr As New Timer With {.Interval = 100}
        AddHandler uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible AndAlso Not TypeOf f Is Form1 AndAlso f IsNot ausser Then
                                         uhr.Stop()
                                         antwort(CType(f, T))
                                         Exit For
                                     End If
                                 Next
                             End Sub
        uhr.Start()
    End Sub

    ''' <summary>
    ''' Der Hinweis (MsgBox) und der Datei-Dialog danach sind unter Mono eigene Fenster: der Hinweis
    ''' wird geschlossen, der Dateiname kommt in das Eingabefeld des Dialogs, dann wird bestätigt.
    ''' </summary>
    Friend Sub HinweisUndDateidialogBeantworten(ByVal datei As String)
        Beantworten(Of Form)(Sub(meldung)
                                 Beantworten(Of Form)(Sub(dialog)
                                                          For Each k As Control In dialog.Controls
                                                              If k.GetType() Is GetType(ComboBox) AndAlso _
                                                                  CType(k, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then k.Text = datei
                                                          Next
                                                          dialog.AcceptButton.PerformClick()
                                                      End Sub, meldung)
                                 meldung.Close()
                             End Sub)
    End Sub

    Friend Function TempDatei(ByVal ParamArray zeilen() As String) As String
        Dim name As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(name, zeilen)
        Return name
    End Function
End Module

''' <summary>
''' Schließt nach jedem Test alle Fenster, auch wenn der Test fehlschlug.
''' </summary>
Public MustInherit Class FensterTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Class
