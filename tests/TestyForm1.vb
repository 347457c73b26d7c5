Imports System.Globalization
Imports System.Threading

''' <summary>
''' Drives Form1 as a user does: the form is shown, the values typed into its boxes and the buttons
''' clicked. No test takes a path that shows msg1 or a file dialog, since both are modal.
''' </summary>
Public Class TestyForm1

    ''' <summary>
    ''' Form1 turns box text into Double, and Double back into text, with the current culture, and
    ''' the asserts use CDbl. The invariant culture makes "0.1" read as one tenth and keeps results
    ''' written with a point, as the report lines below expect.
    ''' </summary>
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    ' r = 0.1 m, v = 1 m/s, a = 2 m/s2; load J = 0.5, M = 2 Nm, F = 10 N; the motor side full.
    Private Function navrh(ByVal stupne As Integer) As Form1
        ' Every box that kontrola_OK checks, and TextBox7, gets a value here, so Button3 never
        ' shows the modal msg1.
        Dim f As New Form1
        f.Show()
        f.NumericUpDown1.Value = stupne
        ' Button1 runs before the inputs are typed, so it can set the units and enable only the
        ' stage rows in use.
        f.Button1.PerformClick()
        f.TextBox5.Text = "0.1" : f.TextBox2.Text = "1" : f.TextBox3.Text = "2"
        ' Button2 gives ω = 1/0.1 = 10, n = 30·10/π = 300/π and ε = 2/0.1 = 20, so these fixtures
        ' share these values.
        f.Button2.PerformClick()
        f.TextBox7.Text = "0.5" : f.TextBox8.Text = "2" : f.TextBox10.Text = "10"
        f.TextBox54.Text = "0.001" : f.TextBox50.Text = "0.002" : f.TextBox51.Text = "5" : f.TextBox52.Text = "0.98" : f.TextBox15.Text = "0.9"
        If stupne > 0 Then
            ' Both stage rows are filled whenever any stage is used, but only the rows that
            ' pocet_stupnu counts are read.
            f.TextBox18.Text = "0.01" : f.TextBox19.Text = "0.02" : f.TextBox20.Text = "3" : f.TextBox21.Text = "0.9"
            f.TextBox22.Text = "0.03" : f.TextBox23.Text = "0.04" : f.TextBox24.Text = "2" : f.TextBox25.Text = "0.95"
        End If
        Return f
    End Function

    <Fact>
    Public Sub Button2_pocita_omega_otacky_a_epsilon()
        Using f = navrh(0)
            Assert.Equal(10.0, CDbl(f.TextBox4.Text), 9)
            Assert.Equal(300 / Math.PI, CDbl(f.TextBox1.Text), 9)
            Assert.Equal(20.0, CDbl(f.TextBox6.Text), 9)
        End Using
    End Sub

    <Fact>
    Public Sub Button1_nastavi_jednotky_a_povoli_jen_pocitane_stupne()
        Using f As New Form1
            f.Show()
            ' Label6 is cleared first, so "m" can only come from zakl_jednotky, which runs only
            ' while RadioButton1 is checked.
            f.Label6.Text = ""
            f.NumericUpDown1.Value = 2
            f.Button1.PerformClick()
            Assert.Equal("m", f.Label6.Text)
            ' k \ 4 < 2 enables items 0 to 7 of the stage boxes, TextBox18 to TextBox25.
            Assert.True(f.TextBox18.Enabled And f.TextBox25.Enabled)
            Assert.False(f.TextBox26.Enabled Or f.TextBox49.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Button3_bez_stupnu()
        Using f = navrh(0)
            f.Button3.PerformClick()
            ' F = M/r = 2/0.1 = 20, and the reverse M = F·r = 10·0.1 = 1.
            Assert.Equal(20.0, CDbl(f.TextBox9.Text), 9)
            Assert.Equal(1.0, CDbl(f.TextBox11.Text), 9)
            Assert.Equal(0.98, CDbl(f.TextBox13.Text), 9)
            Assert.Equal(5.0, CDbl(f.TextBox14.Text), 9)
            ' With no stages, i(10) = i(9) = 5, so each inertia past the motor is divided by 25.
            Dim jred = 0.001 + (0.002 + 0.5) / 25
            Assert.Equal(jred, CDbl(f.TextBox12.Text), 9)
            ' ε·i = 20·5, and the load moments reduce to 2/5 and 1/5 before dividing by u(9).
            Dim mm = (jred * 20 * 5 + 2 / 5 + 1 / 5) / 0.98
            Assert.Equal(mm, CDbl(f.TextBox16.Text), 9)
            Assert.Equal(mm * 1000, CDbl(f.TextBox55.Text), 6)
            Dim nm = 300 / Math.PI * 5
            Assert.Equal(nm, CDbl(f.TextBox53.Text), 6)
            Assert.Equal(mm / 0.9 * 2 * nm * Math.PI / 60, CDbl(f.TextBox17.Text), 6)
        End Using
    End Sub

    <Fact>
    Public Sub Button3_se_stupni()
        Using f = navrh(2)
            f.Button3.PerformClick()
            Assert.Equal(0.9 * 0.95 * 0.98, CDbl(f.TextBox13.Text), 9)
            Assert.Equal(30.0, CDbl(f.TextBox14.Text), 9)
            ' The denominators are 5² = 25, (5·3)² = 225 and (5·3·2)² = 900.
            Dim jred = 0.001 + (0.002 + 0.01) / 25 + (0.02 + 0.03) / 225 + (0.04 + 0.5) / 900
            Assert.Equal(jred, CDbl(f.TextBox12.Text), 9)
            ' Both reduced moments share i = 30, so together they give 3/30.
            Assert.Equal((jred * 20 * 30 + 3 / 30) / (0.9 * 0.95 * 0.98), CDbl(f.TextBox16.Text), 9)
        End Using
    End Sub

    <Fact>
    Public Sub kontrola_OK_doplni_prazdna_pole_pocitanych_stupnu_a_motoru()
        Using f As New Form1
            ' pocet_stupnu is set directly because Button3 is not clicked, so only the first four
            ' stage boxes fall in range and TextBox22 stays empty.
            f.pocet_stupnu = 1
            f.TextBox20.Text = "4"
            f.TextBox51.Text = "5"
            f.kontrola_OK()
            ' Inertias get 0, and the ratio and efficiency get 1, unless they already hold a
            ' value.
            Assert.Equal({"0", "0", "4", "1", ""}, {f.TextBox18.Text, f.TextBox19.Text, f.TextBox20.Text, f.TextBox21.Text, f.TextBox22.Text})
            Assert.Equal({"0", "0", "5", "1", "1", ""}, {f.TextBox54.Text, f.TextBox50.Text, f.TextBox51.Text, f.TextBox52.Text, f.TextBox15.Text, f.TextBox7.Text})
            Assert.Equal(1, f.pom1)
        End Using
    End Sub

    <Fact>
    Public Sub zprava_po_vypoctu_ma_kazdou_cast_po_radcich()
        Using f = navrh(2)
            f.Button3.PerformClick()
            Dim radky = f.RichTextBox1.Text.Split(vbLf)
            Assert.Contains("Základní jednotky: " & f.RadioButton1.Text, radky)
            Assert.Contains(f.Label7.Text & vbTab & "1 ms-1", radky)
            Assert.Contains(f.Label17.Text & vbTab & "2 Nm", radky)
            ' A line without a unit still ends with the space that radek adds before the unit.
            Assert.Contains(f.Label47.Text & vbTab & "2 ", radky)
            Assert.Contains(f.Label49.Text & vbTab & "0.002 kgm2", radky)
            Assert.Contains(f.Label25.Text & vbTab & f.TextBox12.Text & " kgm2", radky)
            Assert.Contains(f.Label35.Text & vbTab & f.TextBox17.Text & " W", radky)
            ' Skip(2) drops the units line and the GroupBox2 heading that ukaz_zacatek writes
            ' before the other headings.
            Assert.Equal(New String() {f.GroupBox3.Text, f.GroupBox5.Text, "1. stupeň", "2. stupeň", f.GroupBox6.Text, "Výsledky"},
                         radky.Where(Function(radek) Not radek.Contains(vbTab) And radek.Length > 0).Skip(2).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub Novy_vyprazdni_pole_a_zpravu()
        Using f = navrh(2)
            f.Button3.PerformClick()
            f.NovýToolStripMenuItem.PerformClick()
            Assert.Empty(f.RichTextBox1.Text)
            ' Only text boxes that sit directly in each top-level control are checked, the same
            ' level that Nový clears.
            For Each skupina As Control In f.Controls
                Assert.All(skupina.Controls.OfType(Of TextBox)(), Sub(pole) Assert.Equal("", pole.Text))
            Next
        End Using
    End Sub
End Class
