' Loads two labels' text with "$$" markers turned into line breaks, then fills thirteen picture
' boxes with images looked up by name in the embedded resource set "Sudoku.Bilder" of the form's
' own assembly. Clicking the link label passes the label's displayed text to the shell to open.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' InitializeComponent must run here because it creates the labels and picture boxes that the
    ''' Load handler fills.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu

    End Sub

#End Region

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' "$$" in the designer text marks a line break, so "A$$B" shows as two lines.
        Me.Label111.Text = Me.Label111.Text.Replace("$$", vbLf)
        Me.Label1.Text = Me.Label1.Text.Replace("$$", vbLf)

        Dim Assembly1 As System.Reflection.Assembly = Me.GetType().Assembly
        ' If no resource set with this base name exists in the assembly, GetObject throws instead
        ' of returning Nothing.
        Dim Manager As New _
          System.Resources.ResourceManager("Sudoku.Bilder", Assembly1)
        Dim Image As System.Drawing.Image

        ' An unknown key gives Nothing and leaves the box empty. Each box number matches its key
        ' suffix.
        Image = CType(Manager.GetObject("Bild1"), System.Drawing.Image)
        PictureBox1.Image = Image
        Image = CType(Manager.GetObject("Bild2"), System.Drawing.Image)
        PictureBox2.Image = Image
        Image = CType(Manager.GetObject("Bild3"), System.Drawing.Image)
        PictureBox3.Image = Image
        Image = CType(Manager.GetObject("Bild4"), System.Drawing.Image)
        PictureBox4.Image = Image
        Image = CType(Manager.GetObject("Bild5"), System.Drawing.Image)
        PictureBox5.Image = Image
        Image = CType(Manager.GetObject("Bild6"), System.Drawing.Image)
        PictureBox6.Image = Image
        Image = CType(Manager.GetObject("Bild11"), System.Drawing.Image)
        PictureBox11.Image = Image
        Image = CType(Manager.GetObject("Bild12"), System.Drawing.Image)
        PictureBox12.Image = Image
        Image = CType(Manager.GetObject("Bild13"), System.Drawing.Image)
        PictureBox13.Image = Image
        Image = CType(Manager.GetObject("Bild14"), System.Drawing.Image)
        PictureBox14.Image = Image
        Image = CType(Manager.GetObject("Bild15"), System.Drawing.Image)
        PictureBox15.Image = Image
        Image = CType(Manager.GetObject("Bild21"), System.Drawing.Image)
        PictureBox21.Image = Image
        Image = CType(Manager.GetObject("Bild22"), System.Drawing.Image)
        PictureBox22.Image = Image
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The visible text itself is what gets opened, so it must be a valid target such as a web
        ' address.
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub
End Class
