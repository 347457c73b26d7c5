' Computes what a motor must deliver to drive a load through up to eight gear stages, and writes a
' text report of the inputs and results. Button2 turns the radius and the output's speed and
' acceleration into r, n and ep. Button3 later reads these shared fields. Button3 fills empty
' fields with defaults, copies the text boxes into the shared arrays through prirad_hodnoty, and
' evaluates total efficiency, total ratio, reduced inertia, motor torque, motor speed and power
' for the stage count set in NumericUpDown1. Enabling, defaulting and reporting all address the
' stage boxes by position through pole_stupnu, four boxes per stage. The report in RichTextBox1 is
' rebuilt after each calculation or on the preview menu item, and can be saved as RTF.
Imports System
Imports System.Math


Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pocet_stupnu is the stage count that prirad_hodnoty, kontrola_OK and the report loop use.
    ''' pom1 becomes 1 whenever an empty field gets a default, and Button3 resets it after showing
    ''' msg1.
    ''' </summary>
    Friend pocet_stupnu, pom1 As Integer
    ''' <summary>
    ''' Element 0 of each array is never used. OK(2k-1) and OK(2k) are the two inertias of stage k,
    ''' and i(k), u(k) are its ratio and efficiency. i(9), u(9) belong to the reduction at the
    ''' motor, u(10) is the motor efficiency, and i(10), u(11) hold the totals. MS(1) is the load
    ''' inertia.
    ''' </summary>
    Friend M(2), F(2), Mplus(2), OK(16), MS(3), i(10), u(11) As Double
    ''' <summary>
    ''' ep is the angular acceleration and n the output speed in rpm, both from Button2. Mm is in Nm
    ''' and Mmm in mNm.
    ''' </summary>
    Friend Jred, Mm, Mmm, nm, n, r, ep, P As Double
    ''' <summary>
    ''' Buffers for the report header, filled from index 1 by ukaz_zacatek.
    ''' </summary>
    Friend hodnota_zacatek(6), radek_zacatek(7) As String
    Friend msg1 As String = "Některá pole byla prázdná a byla doplněna výchozími hodnotami."

    '''''' zápis do pole

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' pocet_stupnu must be set before prirad_hodnoty runs, because it decides how many stage
        ' rows are read; it comes from the same control that picks the formula below, so both agree.
        pocet_stupnu = NumericUpDown1.Value
        ' This runs before any field is read, so the stage rows, the motor side and TextBox15
        ' never reach conversion empty.
        kontrola_OK()
        ' kontrola
        If TextBox7.Text = "" Then
            ' An empty load inertia becomes 1 here, while kontrola_OK sets the other inertias to
            ' 0.
            TextBox7.Text = "1"
            pom1 = 1
        End If
        ' Text converts to Double implicitly, so a non-numeric entry throws InvalidCastException
        ' and the calculation stops.
        prirad_hodnoty()

        ' Zatížení
        If TextBox8.Text = "" Then
            ' This first pass only puts 0 into empty load fields; both pairs are derived again
            ' from the text below.
            TextBox8.Text = "0"
            TextBox9.Text = "0"
            M(1) = TextBox8.Text
        Else
            M(1) = TextBox8.Text
            ' r must already hold the radius from Button2; a torque in Nm divided by r in m gives
            ' the equivalent force in N.
            F(1) = M(1) / r
            TextBox9.Text = F(1)
        End If

        If TextBox10.Text = "" Then
            TextBox10.Text = "0"
            TextBox11.Text = "0"
            F(2) = TextBox10.Text
        Else
            F(2) = TextBox10.Text
            M(2) = F(2) * r
            TextBox9.Text = F(1)
        End If




        ' The notice appears at most once per calculation, however many fields were filled.
        If pom1 = 1 Then
            MsgBox(msg1)
            pom1 = 0
        End If

        ' Zatížení - přepočet
        M(1) = TextBox8.Text
        ' Each pair is derived in both directions. With r = 0.1, a torque of 5 Nm shows 50 N, and
        ' a force of 20 N becomes 2 Nm.
        F(1) = M(1) / r
        TextBox9.Text = F(1)

        F(2) = TextBox10.Text
        M(2) = F(2) * r
        TextBox11.Text = M(2)


        ' Each branch handles one stage count. If the value is none of 0 to 8, u(11), i(10) and
        ' Jred keep the values of the previous calculation, because they are fields.
        If NumericUpDown1.Value = 0 Then
            u(11) = u(9)
            i(10) = i(9)
            ' With no stages, the load and reduction-output inertias are both reduced by i(9)
            ' squared only.
            Jred = MS(2) + (MS(3) + MS(1)) / Math.Pow(i(10), 2)
        End If

        If NumericUpDown1.Value = 1 Then
            u(11) = u(1) * u(9)
            i(10) = i(1) * i(9)
            ' Example: MS(2)=0.01, MS(3)=0.002, OK(1)=0.003, OK(2)=0.02, MS(1)=1, i(9)=2, i(1)=5.
            ' Then Jred = 0.01 + 0.005/4 + 1.02/100 = 0.02145.
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2))
        End If

        If NumericUpDown1.Value = 2 Then
            u(11) = u(1) * u(2) * u(9)
            i(10) = i(1) * i(2) * i(9)
            ' Each added stage k contributes its driven wheel OK(2k) plus the next driving wheel
            ' OK(2k+1), divided by (i9·i1·…·ik) squared. The load MS(1) moves to pair with the
            ' last driven wheel, so a formula change must be repeated in every branch.
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2))
        End If

        If NumericUpDown1.Value = 3 Then
            u(11) = u(1) * u(2) * u(3) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2))
        End If

        If NumericUpDown1.Value = 4 Then
            u(11) = u(1) * u(2) * u(3) * u(4) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(4) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + OK(7)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2)) + (OK(8) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2))

        End If

        If NumericUpDown1.Value = 5 Then
            u(11) = u(1) * u(2) * u(3) * u(4) * u(5) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(4) * i(5) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + OK(7)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2)) + (OK(8) + OK(9)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2)) + (OK(10) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2))
        End If

        If NumericUpDown1.Value = 6 Then
            u(11) = u(1) * u(2) * u(3) * u(4) * u(5) * u(6) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(4) * i(5) * i(6) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + OK(7)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2)) + (OK(8) + OK(9)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2)) + (OK(10) + OK(11)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2)) + (OK(12) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2))
        End If

        If NumericUpDown1.Value = 7 Then
            u(11) = u(1) * u(2) * u(3) * u(4) * u(5) * u(6) * u(7) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(4) * i(5) * i(6) * i(7) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + OK(7)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2)) + (OK(8) + OK(9)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2)) + (OK(10) + OK(11)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2)) + (OK(12) + OK(13)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2)) + (OK(14) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2) * Math.Pow(i(7), 2))
        End If

        If NumericUpDown1.Value = 8 Then
            u(11) = u(1) * u(2) * u(3) * u(4) * u(5) * u(6) * u(7) * u(8) * u(9)
            i(10) = i(1) * i(2) * i(3) * i(4) * i(5) * i(6) * i(7) * i(8) * i(9)
            Jred = MS(2) + (MS(3) + OK(1)) / Math.Pow(i(9), 2) + (OK(2) + OK(3)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2)) + (OK(4) + OK(5)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2)) + (OK(6) + OK(7)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2)) + (OK(8) + OK(9)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2)) + (OK(10) + OK(11)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2)) + (OK(12) + OK(13)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2)) + (OK(14) + OK(15)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2) * Math.Pow(i(7), 2)) + (OK(16) + MS(1)) / (Math.Pow(i(9), 2) * Math.Pow(i(1), 2) * Math.Pow(i(2), 2) * Math.Pow(i(3), 2) * Math.Pow(i(4), 2) * Math.Pow(i(5), 2) * Math.Pow(i(6), 2) * Math.Pow(i(7), 2) * Math.Pow(i(8), 2))
        End If

        ' M - redukovaný

        If M(1) = 0 Then
            ' A zero torque is set directly, so it stays 0 even when i(10) is 0, where 0/0 would
            ' give NaN.
            Mplus(1) = 0
        Else
            ' The load torque is reduced to the motor shaft by dividing it by the total ratio.
            Mplus(1) = M(1) / i(10)
        End If
        If M(2) = 0 Then
            Mplus(2) = 0
        Else
            Mplus(2) = M(2) / i(10)
        End If

        ' Example: Jred=0.02145, ep=10, i(10)=10, M(1)=5, M(2)=0, u(11)=0.9. Then Mm = (2.145 +
        ' 0.5 + 0) / 0.9 ≈ 2.939 Nm.
        Mm = (Jred * ep * i(10) + Mplus(1) + Mplus(2)) / u(11)

        Mmm = Mm * 1000

        ' Motor speed is the output speed times the total ratio; efficiency does not change it.
        ' With n=100 and i(10)=15, nm is 1500.
        nm = n * i(10)

        ' pi resolves to Math.PI, since Math is imported and names are case-insensitive. With
        ' Mm=2.939, u(10)=1 and nm=1000, P ≈ 2.939 · 104.72 ≈ 307.8 W.
        P = ((Mm / u(10)) * 2 * nm * pi) / 60

        ' výsledky
        TextBox13.Text = u(11)
        ' The results are written with implicit Double-to-String conversion in the current
        ' culture's format.
        TextBox14.Text = i(10)
        TextBox12.Text = Jred
        TextBox16.Text = Mm
        TextBox55.Text = Mmm
        TextBox17.Text = P
        TextBox53.Text = nm

        ' The report is rebuilt after each calculation, so it always matches the boxes just
        ' written.
        ukaz_celou_zpravu()
    End Sub

    ''' <summary>
    ''' TextBox53 shows nm, TextBox54 holds the motor inertia MS(2), TextBox55 shows the torque in
    ''' mNm, and RichTextBox1 holds the report.
    ''' </summary>
    Friend WithEvents TextBox53 As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents NovýToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label


    ''''''''''''''''''''' Nahled

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 and the save menu item both save through this one routine.
        Save_nahled()
    End Sub
    '''''''''''''''''''''

    ''''''''''''''''''''' Funkce ukládání
    Sub Save_nahled()
        Dim sfd As New SaveFileDialog()
        sfd.DefaultExt = "*.rtf"
        sfd.Filter = "RTF Files|*.rtf"
        ' RichTextBox.SaveFile with only a path writes the content in RTF format.
        If sfd.ShowDialog() = Windows.Forms.DialogResult.OK And sfd.FileName.Length > 0 Then
            RichTextBox1.SaveFile(sfd.FileName)
        End If
    End Sub

    '''''''''''''''''''''''''''''' Ukládání '''''''''''''''''''''

    ' úvod
    Private Function ukaz_zacatek()

        ' The header values are copied from the input boxes as text, exactly as typed.
        hodnota_zacatek(1) = RadioButton1.Text
        hodnota_zacatek(2) = TextBox1.Text
        hodnota_zacatek(3) = TextBox2.Text
        hodnota_zacatek(4) = TextBox3.Text
        hodnota_zacatek(5) = TextBox4.Text
        hodnota_zacatek(6) = TextBox6.Text

        radek_zacatek(1) = "Základní jednotky: " & hodnota_zacatek(1) & vbCr & vbCr
        radek_zacatek(2) = GroupBox2.Text & vbCr
        ' Each line is the field label, a tab, the entered value and the unit label, ended by
        ' vbCr, which becomes vbLf below: Mono's RichTextBox breaks lines only at vbLf.
        radek_zacatek(3) = Label3.Text & vbTab & hodnota_zacatek(2) & " " & Label4.Text & vbCr
        radek_zacatek(4) = Label7.Text & vbTab & hodnota_zacatek(3) & " " & Label8.Text & vbCr
        radek_zacatek(5) = Label9.Text & vbTab & hodnota_zacatek(4) & " " & Label10.Text & vbCr
        radek_zacatek(6) = Label11.Text & vbTab & hodnota_zacatek(5) & " " & Label12.Text & vbCr
        radek_zacatek(7) = Label13.Text & vbTab & hodnota_zacatek(6) & " " & Label14.Text & vbCr & vbCr

        RichTextBox1.Text = Replace(radek_zacatek(1) & radek_zacatek(2) & radek_zacatek(3) & radek_zacatek(4) & radek_zacatek(5) & radek_zacatek(6) & radek_zacatek(7), vbCr, vbLf)
    End Function

    Private Sub zakl_jednotky()
        ' Called only from Button1 when RadioButton1 is checked; otherwise the labels keep their
        ' current text.
        Label6.Text = "m"
        Label8.Text = "ms-1"
        Label10.Text = "ms-2"
        Label12.Text = "s-1"
        Label14.Text = "s-2"
        Label16.Text = "kgm2"
        Label26.Text = "kgm2"
        Label53.Text = "kgm2"
        Label60.Text = "kgm2"
        Label61.Text = "kgm2"
        Label66.Text = "kgm2"
        Label18.Text = "Nm"
        Label34.Text = "Nm"
        Label24.Text = "Nm"
        Label59.Text = "mNm"
        Label20.Text = "N"
        Label22.Text = "N"
        Label24.Text = "Nm"
        Label36.Text = "W"
    End Sub

    Public Function prirad_hodnoty()

        ' OK

        If pocet_stupnu > 0 Then
            ' Only rows up to pocet_stupnu are read. Higher rows keep earlier values in the
            ' arrays, but the Jred branch for that count does not use them.
            OK(1) = TextBox18.Text
            OK(2) = TextBox19.Text
            i(1) = TextBox20.Text
            u(1) = TextBox21.Text
        End If

        If pocet_stupnu > 1 Then
            OK(3) = TextBox22.Text
            OK(4) = TextBox23.Text
            i(2) = TextBox24.Text
            u(2) = TextBox25.Text
        End If

        If pocet_stupnu > 2 Then
            OK(5) = TextBox26.Text
            OK(6) = TextBox27.Text
            i(3) = TextBox28.Text
            u(3) = TextBox29.Text
        End If

        If pocet_stupnu > 3 Then
            OK(7) = TextBox30.Text
            OK(8) = TextBox31.Text
            i(4) = TextBox32.Text
            u(4) = TextBox33.Text
        End If

        If pocet_stupnu > 4 Then
            OK(9) = TextBox34.Text
            OK(10) = TextBox35.Text
            i(5) = TextBox36.Text
            u(5) = TextBox37.Text
        End If

        If pocet_stupnu > 5 Then
            OK(11) = TextBox38.Text
            OK(12) = TextBox39.Text
            i(6) = TextBox40.Text
            u(6) = TextBox41.Text
        End If

        If pocet_stupnu > 6 Then
            OK(13) = TextBox42.Text
            OK(14) = TextBox43.Text
            i(7) = TextBox44.Text
            u(7) = TextBox45.Text
        End If

        If pocet_stupnu > 7 Then
            OK(15) = TextBox46.Text
            OK(16) = TextBox47.Text
            i(8) = TextBox48.Text
            u(8) = TextBox49.Text
        End If


        ' The motor side and the reduction are read for every stage count, including 0.
        u(9) = TextBox52.Text
        u(10) = TextBox15.Text
        i(9) = TextBox51.Text

        ' MS

        MS(1) = TextBox7.Text
        ' Button3 adds MS(2) to Jred unreduced, and divides MS(3) by i(9) squared together with
        ' the first driving wheel.
        MS(2) = TextBox54.Text
        MS(3) = TextBox50.Text
    End Function

    ''' <summary>
    ''' Writes a neutral value into each empty field that prirad_hodnoty reads (0 for an inertia,
    ''' 1 for a ratio or an efficiency) and sets pom1, so that Button3 shows msg1 once. TextBox7
    ''' is left to Button3.
    ''' </summary>
    Public Sub kontrola_OK()
        Dim pole() As TextBox = pole_stupnu()
        ' Example: for two stages, k runs from 0 to 7. k=0,1,4,5 get "0" (inertias), and k=2,3,6,7
        ' get "1" (ratio, efficiency). For zero stages the loop does not run.
        For k As Integer = 0 To 4 * pocet_stupnu - 1
            dopln(pole(k), IIf(k Mod 4 < 2, "0", "1"))
        Next
        ' The motor and reduction fields are defaulted for every stage count, because
        ' prirad_hodnoty reads them always.
        dopln(TextBox54, "0")
        dopln(TextBox50, "0")
        dopln(TextBox51, "1")
        dopln(TextBox52, "1")
        dopln(TextBox15, "1")
    End Sub

    ''' <summary>
    ''' The stage boxes TextBox18 to TextBox49, row by row: stage k holds items 4k-4 to 4k-1 (its two
    ''' inertias, its ratio and its efficiency), in the order InitializeComponent adds them.
    ''' </summary>
    Private Function pole_stupnu() As TextBox()
        Return GroupBox5.Controls.OfType(Of TextBox)().ToArray()
    End Function

    Private Sub dopln(ByVal pole As TextBox, ByVal hodnota As String)
        ' Only an exactly empty text is replaced, and every replacement raises pom1 so that the
        ' notice appears.
        If pole.Text = "" Then
            pole.Text = hodnota
            pom1 = 1
        End If
    End Sub

    ''''''''''''''''''''' Nastavení a pohyb výstupu

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then zakl_jednotky()
        Dim pole() As TextBox = pole_stupnu()
        For k As Integer = 0 To pole.Length - 1
            ' k\4 is the zero-based stage of box k. With the value 3, box 11 (stage 2) is enabled
            ' and box 12 (stage 3) is not.
            pole(k).Enabled = k \ 4 < NumericUpDown1.Value
        Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Example: r=0.1, speed 2 and acceleration 1 give ω=20 in TextBox4, n = 30·20/π ≈ 190.99
        ' rpm and ep=10.
        r = TextBox5.Text
        TextBox4.Text = TextBox2.Text / r
        ' 30/π converts the angular speed in s⁻¹ to revolutions per minute. TextBox4 is read back
        ' from the text just written.
        n = 30 * TextBox4.Text / pi
        TextBox1.Text = n
        ep = TextBox3.Text / r
        TextBox6.Text = ep
    End Sub

    ''''''''''''''''''''' Zpráva

    ''' <summary>
    ''' The whole report: ukaz_zacatek sets the text, then the load, each stage that pocet_stupnu
    ''' counts, the motor side and the results are appended, one entry a line.
    ''' </summary>
    Private Sub ukaz_celou_zpravu()
        ukaz_zacatek()
        Dim pole() As TextBox = pole_stupnu()
        ' The report continues with the load section, then the stages, the motor side and the
        ' results, each headed by its group caption.
        Dim zprava As String = GroupBox3.Text & vbLf
        zprava &= radek(Label15, TextBox7, Label16.Text) & radek(Label17, TextBox8, Label18.Text) & radek(Label19, TextBox9, Label20.Text)
        zprava &= radek(Label21, TextBox10, Label22.Text) & radek(Label23, TextBox11, Label24.Text) & vbLf
        zprava &= GroupBox5.Text & vbLf
        For k As Integer = 1 To pocet_stupnu
            zprava &= k & ". stupeň" & vbLf
            ' Stage k uses boxes 4k-4 to 4k-1; for k=2 these are items 4 to 7.
            zprava &= radek(Label45, pole(4 * k - 4), Label60.Text) & radek(Label46, pole(4 * k - 3), Label61.Text)
            ' Ratio and efficiency are written without a unit.
            zprava &= radek(Label47, pole(4 * k - 2)) & radek(Label48, pole(4 * k - 1))
        Next
        zprava &= vbLf & GroupBox6.Text & vbLf
        zprava &= radek(Label67, TextBox54, Label66.Text) & radek(Label49, TextBox50, Label53.Text) & radek(Label50, TextBox51) & radek(Label51, TextBox52)
        zprava &= radek(Label31, TextBox15, Label32.Text) & vbLf & "Výsledky" & vbLf
        zprava &= radek(Label27, TextBox13, Label28.Text) & radek(Label29, TextBox14, Label30.Text) & radek(Label25, TextBox12, Label26.Text)
        zprava &= radek(Label33, TextBox16, Label34.Text) & radek(Label52, TextBox55, Label59.Text) & radek(Label35, TextBox17, Label36.Text) & radek(Label64, TextBox53, Label65.Text)
        ' ukaz_zacatek has already replaced the whole text, so appending here never duplicates an
        ' earlier report.
        RichTextBox1.AppendText(zprava)
    End Sub

    Private Function radek(ByVal popis As Label, ByVal pole As TextBox, Optional ByVal jednotka As String = "") As String
        ' Without a unit, the line ends in a trailing space before the line feed.
        Return popis.Text & vbTab & pole.Text & " " & jednotka & vbLf
    End Function

    ''''''''''''''''''''' Menu

    Private Sub UložitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UložitToolStripMenuItem.Click
        Save_nahled()
    End Sub

    Private Sub NáhledToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NáhledToolStripMenuItem.Click
        ukaz_celou_zpravu()
    End Sub

    Private Sub NovýToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovýToolStripMenuItem.Click
        ' Only text boxes that are direct children of the form's controls are cleared. Shared
        ' fields such as r, n and ep keep their values until Button2 or Button3 runs again.
        For Each skupina As Control In Controls
            For Each pole As TextBox In skupina.Controls.OfType(Of TextBox)()
                pole.Text = ""
            Next
        Next
        RichTextBox1.Clear()
    End Sub

    Private Sub MetodikaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetodikaToolStripMenuItem.Click
        ' This text restates the formulas of Button3 and should be changed together with them.
        MsgBox("Celkový převod i je součin převodů stupňů a redukce u motoru, celková účinnost η součin jejich účinností." & vbLf & vbLf &
               "Jred = J motoru + (J na výstupu redukce + J hnacího kola 1. stupně) / i9² + (J hnaného kola k-tého stupně + J hnacího kola dalšího stupně) / (i9 · i1 · … · ik)² + …; J zátěže se dělí druhou mocninou celkového převodu." & vbLf & vbLf &
               "Mm = (Jred · ε · i + M / i + F · r / i) / η" & vbLf &
               "nm = n · i" & vbLf &
               "P = Mm / η motoru · 2 · π · nm / 60", MsgBoxStyle.Information, MetodikaToolStripMenuItem.Text)
    End Sub

    Private Sub OProgramuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OProgramuToolStripMenuItem.Click
        ' Text is the form's caption; the version is read from the application's assembly info.
        MsgBox(Text & vbLf & "verze " & My.Application.Info.Version.ToString(), MsgBoxStyle.Information, OProgramuToolStripMenuItem.Text)
    End Sub

End Class
