<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents radAnzeige As System.Windows.Forms.RadioButton
    Friend WithEvents radDatei As System.Windows.Forms.RadioButton
    Friend WithEvents LabelKeineAnzeige As System.Windows.Forms.Label
    Friend WithEvents LabelKeineGeladen As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbAnzAufg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.radAnzeige = New System.Windows.Forms.RadioButton
        Me.radDatei = New System.Windows.Forms.RadioButton
        Me.LabelKeineAnzeige = New System.Windows.Forms.Label
        Me.LabelKeineGeladen = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbAnzAufg = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'radAnzeige
        '
        Me.radAnzeige.Location = New System.Drawing.Point(16, 16)
        Me.radAnzeige.Name = "radAnzeige"
        Me.radAnzeige.Size = New System.Drawing.Size(272, 16)
        Me.radAnzeige.TabIndex = 0
        Me.radAnzeige.Text = "die in der Anzeige befindliche Aufgabe drucken"
        '
        'radDatei
        '
        Me.radDatei.Checked = True
        Me.radDatei.Location = New System.Drawing.Point(16, 64)
        Me.radDatei.Name = "radDatei"
        Me.radDatei.Size = New System.Drawing.Size(272, 16)
        Me.radDatei.TabIndex = 1
        Me.radDatei.TabStop = True
        Me.radDatei.Text = "die Aufgaben der Datei $$ drucken"
        '
        'LabelKeineAnzeige
        '
        Me.LabelKeineAnzeige.Location = New System.Drawing.Point(32, 36)
        Me.LabelKeineAnzeige.Name = "LabelKeineAnzeige"
        Me.LabelKeineAnzeige.Size = New System.Drawing.Size(256, 16)
        Me.LabelKeineAnzeige.TabIndex = 6
        Me.LabelKeineAnzeige.Text = "(keine fixierte Aufgabe in der Anzeige)"
        Me.LabelKeineAnzeige.Visible = False
        '
        'LabelKeineGeladen
        '
        Me.LabelKeineGeladen.Location = New System.Drawing.Point(32, 84)
        Me.LabelKeineGeladen.Name = "LabelKeineGeladen"
        Me.LabelKeineGeladen.Size = New System.Drawing.Size(256, 16)
        Me.LabelKeineGeladen.TabIndex = 7
        Me.LabelKeineGeladen.Text = "(keine Datei geladen)"
        Me.LabelKeineGeladen.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(32, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Anzahl der zu druckenden Aufgaben:"
        '
        'tbAnzAufg
        '
        Me.tbAnzAufg.Location = New System.Drawing.Point(224, 108)
        Me.tbAnzAufg.Name = "tbAnzAufg"
        Me.tbAnzAufg.Size = New System.Drawing.Size(64, 20)
        Me.tbAnzAufg.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 48)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Je Seite werden zwei Aufgaben der Datei gedruckt.$$Mit einer kleineren Anzahl werden nur die ersten Aufgaben gedruckt."
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(304, 16)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(304, 56)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 32)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "abbrechen"
        '
        'Form4
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(408, 200)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tbAnzAufg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelKeineGeladen)
        Me.Controls.Add(Me.LabelKeineAnzeige)
        Me.Controls.Add(Me.radDatei)
        Me.Controls.Add(Me.radAnzeige)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.Text = "Drucken von Sudoku-Aufgaben"
        Me.ResumeLayout(False)

    End Sub
End Class
