Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button5 As Button
    Friend WithEvents Label33, Label34, Label35, Label36, Label37, Label38, Label39, Label40, Label41, Label42, Label43, Label44 As Label
    Friend WithEvents Label45, Label46, Label47, Label48, Label49, Label50, Label51, Label52, Label53, Label60, Label61 As Label
    Friend WithEvents TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25, TextBox26, TextBox27 As TextBox
    Friend WithEvents TextBox28, TextBox29, TextBox30, TextBox31, TextBox32, TextBox33, TextBox34, TextBox35, TextBox36, TextBox37, TextBox38, TextBox39 As TextBox
    Friend WithEvents TextBox40, TextBox41, TextBox42, TextBox43, TextBox44, TextBox45, TextBox46, TextBox47, TextBox48, TextBox49, TextBox50, TextBox51, TextBox52 As TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates and places the controls. Each row is a caption, its box and its unit label. The
    ''' stage boxes are added to GroupBox5 row by row, TextBox18 to TextBox49 (see pole_stupnu).
    ''' </summary>
    Private Sub InitializeComponent()
        NovýToolStripMenuItem = New ToolStripMenuItem("Nový")
        UložitToolStripMenuItem = New ToolStripMenuItem("Uložit")
        NáhledToolStripMenuItem = New ToolStripMenuItem("Náhled")
        KonecToolStripMenuItem = New ToolStripMenuItem("Konec")
        ToolStripMenuItem1 = New ToolStripMenuItem("Soubor", Nothing, NovýToolStripMenuItem, UložitToolStripMenuItem, NáhledToolStripMenuItem, KonecToolStripMenuItem)
        MetodikaToolStripMenuItem = New ToolStripMenuItem("Metodika")
        OProgramuToolStripMenuItem = New ToolStripMenuItem("O programu")
        MenuStrip1 = New MenuStrip
        MenuStrip1.Items.AddRange({ToolStripMenuItem1, MetodikaToolStripMenuItem, OProgramuToolStripMenuItem})

        GroupBox1 = skupina("Nastavení", 10, 30, 330, 85)
        Label2 = popisek(GroupBox1, "Počet převodových stupňů", 10, 22)
        NumericUpDown1 = New NumericUpDown With {.Maximum = 8, .Bounds = New Rectangle(190, 22, 50, 20)}
        GroupBox1.Controls.Add(NumericUpDown1)
        RadioButton1 = New RadioButton With {.Text = "SI", .Checked = True, .Bounds = New Rectangle(10, 50, 100, 24)}
        GroupBox1.Controls.Add(RadioButton1)
        Button1 = tlacitko(GroupBox1, "Použít", 190, 50)

        GroupBox2 = skupina("Pohyb výstupu", 10, 120, 330, 225)
        Label3 = popisek(GroupBox2, "Otáčky n", 10, 22) : TextBox1 = pole(GroupBox2, 170, 22) : Label4 = popisek(GroupBox2, "min-1", 265, 22)
        Label5 = popisek(GroupBox2, "Poloměr r", 10, 50) : TextBox5 = pole(GroupBox2, 170, 50) : Label6 = popisek(GroupBox2, "m", 265, 50)
        Label7 = popisek(GroupBox2, "Rychlost v", 10, 78) : TextBox2 = pole(GroupBox2, 170, 78) : Label8 = popisek(GroupBox2, "ms-1", 265, 78)
        Label9 = popisek(GroupBox2, "Zrychlení a", 10, 106) : TextBox3 = pole(GroupBox2, 170, 106) : Label10 = popisek(GroupBox2, "ms-2", 265, 106)
        Label11 = popisek(GroupBox2, "Úhlová rychlost ω", 10, 134) : TextBox4 = pole(GroupBox2, 170, 134) : Label12 = popisek(GroupBox2, "s-1", 265, 134)
        Label13 = popisek(GroupBox2, "Úhlové zrychlení ε", 10, 162) : TextBox6 = pole(GroupBox2, 170, 162) : Label14 = popisek(GroupBox2, "s-2", 265, 162)
        Button2 = tlacitko(GroupBox2, "Vypočítat", 170, 190)

        GroupBox3 = skupina("Zatížení", 10, 350, 330, 170)
        Label15 = popisek(GroupBox3, "Moment setrvačnosti J", 10, 22) : TextBox7 = pole(GroupBox3, 170, 22) : Label16 = popisek(GroupBox3, "kgm2", 265, 22)
        Label17 = popisek(GroupBox3, "Zátěžný moment M", 10, 50) : TextBox8 = pole(GroupBox3, 170, 50) : Label18 = popisek(GroupBox3, "Nm", 265, 50)
        Label19 = popisek(GroupBox3, "Síla F = M / r", 10, 78) : TextBox9 = pole(GroupBox3, 170, 78) : Label20 = popisek(GroupBox3, "N", 265, 78)
        Label21 = popisek(GroupBox3, "Zátěžná síla F", 10, 106) : TextBox10 = pole(GroupBox3, 170, 106) : Label22 = popisek(GroupBox3, "N", 265, 106)
        Label23 = popisek(GroupBox3, "Moment M = F · r", 10, 134) : TextBox11 = pole(GroupBox3, 170, 134) : Label24 = popisek(GroupBox3, "Nm", 265, 134)

        GroupBox5 = skupina("Převodové stupně", 350, 30, 400, 310)
        Label45 = popisek(GroupBox5, "J hnacího kola", 50, 16) : Label46 = popisek(GroupBox5, "J hnaného kola", 140, 16)
        Label47 = popisek(GroupBox5, "Převod i", 230, 16) : Label48 = popisek(GroupBox5, "Účinnost η", 310, 16)
        Label60 = popisek(GroupBox5, "kgm2", 50, 34) : Label61 = popisek(GroupBox5, "kgm2", 140, 34)
        Label37 = popisek(GroupBox5, "1.", 10, 58) : TextBox18 = pole(GroupBox5, 50, 58, 80) : TextBox19 = pole(GroupBox5, 140, 58, 80) : TextBox20 = pole(GroupBox5, 230, 58, 70) : TextBox21 = pole(GroupBox5, 310, 58, 70)
        Label38 = popisek(GroupBox5, "2.", 10, 88) : TextBox22 = pole(GroupBox5, 50, 88, 80) : TextBox23 = pole(GroupBox5, 140, 88, 80) : TextBox24 = pole(GroupBox5, 230, 88, 70) : TextBox25 = pole(GroupBox5, 310, 88, 70)
        Label39 = popisek(GroupBox5, "3.", 10, 118) : TextBox26 = pole(GroupBox5, 50, 118, 80) : TextBox27 = pole(GroupBox5, 140, 118, 80) : TextBox28 = pole(GroupBox5, 230, 118, 70) : TextBox29 = pole(GroupBox5, 310, 118, 70)
        Label40 = popisek(GroupBox5, "4.", 10, 148) : TextBox30 = pole(GroupBox5, 50, 148, 80) : TextBox31 = pole(GroupBox5, 140, 148, 80) : TextBox32 = pole(GroupBox5, 230, 148, 70) : TextBox33 = pole(GroupBox5, 310, 148, 70)
        Label41 = popisek(GroupBox5, "5.", 10, 178) : TextBox34 = pole(GroupBox5, 50, 178, 80) : TextBox35 = pole(GroupBox5, 140, 178, 80) : TextBox36 = pole(GroupBox5, 230, 178, 70) : TextBox37 = pole(GroupBox5, 310, 178, 70)
        Label42 = popisek(GroupBox5, "6.", 10, 208) : TextBox38 = pole(GroupBox5, 50, 208, 80) : TextBox39 = pole(GroupBox5, 140, 208, 80) : TextBox40 = pole(GroupBox5, 230, 208, 70) : TextBox41 = pole(GroupBox5, 310, 208, 70)
        Label43 = popisek(GroupBox5, "7.", 10, 238) : TextBox42 = pole(GroupBox5, 50, 238, 80) : TextBox43 = pole(GroupBox5, 140, 238, 80) : TextBox44 = pole(GroupBox5, 230, 238, 70) : TextBox45 = pole(GroupBox5, 310, 238, 70)
        Label44 = popisek(GroupBox5, "8.", 10, 268) : TextBox46 = pole(GroupBox5, 50, 268, 80) : TextBox47 = pole(GroupBox5, 140, 268, 80) : TextBox48 = pole(GroupBox5, 230, 268, 70) : TextBox49 = pole(GroupBox5, 310, 268, 70)

        GroupBox6 = skupina("Motor a redukce u motoru", 350, 345, 400, 155)
        Label67 = popisek(GroupBox6, "Moment setrvačnosti motoru", 10, 22) : TextBox54 = pole(GroupBox6, 230, 22) : Label66 = popisek(GroupBox6, "kgm2", 325, 22)
        Label49 = popisek(GroupBox6, "J na výstupu redukce", 10, 54) : TextBox50 = pole(GroupBox6, 230, 54) : Label53 = popisek(GroupBox6, "kgm2", 325, 54)
        Label50 = popisek(GroupBox6, "Převod redukce i", 10, 86) : TextBox51 = pole(GroupBox6, 230, 86)
        Label51 = popisek(GroupBox6, "Účinnost redukce η", 10, 118) : TextBox52 = pole(GroupBox6, 230, 118)

        GroupBox7 = skupina("Celkový převod", 760, 30, 330, 120)
        Label27 = popisek(GroupBox7, "Celková účinnost η", 10, 22) : TextBox13 = pole(GroupBox7, 170, 22) : Label28 = popisek(GroupBox7, "-", 265, 22)
        Label29 = popisek(GroupBox7, "Celkový převod i", 10, 50) : TextBox14 = pole(GroupBox7, 170, 50) : Label30 = popisek(GroupBox7, "-", 265, 50)
        Button3 = tlacitko(GroupBox7, "Vypočítat", 170, 80)

        GroupBox4 = skupina("Redukce na hřídel motoru", 760, 155, 330, 55)
        Label25 = popisek(GroupBox4, "Redukovaný moment Jred", 10, 22) : TextBox12 = pole(GroupBox4, 170, 22) : Label26 = popisek(GroupBox4, "kgm2", 265, 22)

        GroupBox8 = skupina("Motor", 760, 215, 330, 170)
        Label31 = popisek(GroupBox8, "Účinnost motoru η", 10, 22) : TextBox15 = pole(GroupBox8, 170, 22) : Label32 = popisek(GroupBox8, "-", 265, 22)
        Label33 = popisek(GroupBox8, "Moment motoru Mm", 10, 50) : TextBox16 = pole(GroupBox8, 170, 50) : Label34 = popisek(GroupBox8, "Nm", 265, 50)
        Label52 = popisek(GroupBox8, "Moment motoru Mm", 10, 78) : TextBox55 = pole(GroupBox8, 170, 78) : Label59 = popisek(GroupBox8, "mNm", 265, 78)
        Label35 = popisek(GroupBox8, "Výkon P", 10, 106) : TextBox17 = pole(GroupBox8, 170, 106) : Label36 = popisek(GroupBox8, "W", 265, 106)
        Label64 = popisek(GroupBox8, "Otáčky motoru nm", 10, 134) : TextBox53 = pole(GroupBox8, 170, 134) : Label65 = popisek(GroupBox8, "min-1", 265, 134)

        GroupBox9 = skupina("Zpráva", 10, 525, 1080, 225)
        RichTextBox1 = New RichTextBox With {.Bounds = New Rectangle(10, 20, 950, 195)}
        GroupBox9.Controls.Add(RichTextBox1)
        Button5 = tlacitko(GroupBox9, "Uložit RTF", 970, 20)

        Controls.Add(MenuStrip1)
        MainMenuStrip = MenuStrip1
        ClientSize = New Size(1100, 760)
        Text = "Návrh rotačního pohonu"
    End Sub

    Private Function skupina(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer) As GroupBox
        skupina = New GroupBox With {.Text = text, .Bounds = New Rectangle(x, y, w, h)}
        Controls.Add(skupina)
    End Function

    Private Function popisek(ByVal kde As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer) As Label
        popisek = New Label With {.Text = text, .Location = New Point(x, y + 3), .AutoSize = True}
        kde.Controls.Add(popisek)
    End Function

    Private Function pole(ByVal kde As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal w As Integer = 90) As TextBox
        pole = New TextBox With {.Bounds = New Rectangle(x, y, w, 20)}
        kde.Controls.Add(pole)
    End Function

    Private Function tlacitko(ByVal kde As Control, ByVal text As String, ByVal x As Integer, ByVal y As Integer) As Button
        tlacitko = New Button With {.Text = text, .Bounds = New Rectangle(x, y, 90, 26)}
        kde.Controls.Add(tlacitko)
    End Function
End Class
