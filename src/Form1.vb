' Declares the controls of a Windows Forms window as Friend WithEvents fields, so code anywhere in
' the assembly can reach them and a Sub with a Handles clause can subscribe to their events. Only
' one handler is present: clicking KonecToolStripMenuItem ends the whole application. Each field
' holds Nothing until a control is assigned to it, and events bind only after that assignment.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents moves any Handles subscriptions to whatever object is assigned to the field, so
    ''' replacing a control keeps its handlers attached.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NahrátToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UložitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NáhledToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TiskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KonecToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MetodikaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OProgramuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label1 As Label

    ''' <summary>
    ''' End stops the process at once, so FormClosing events, Finally blocks and Dispose calls are
    ''' all skipped.
    ''' </summary>
    Private Sub KonecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonecToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Placing fields after the handler has no effect, because member order within a class is
    ''' irrelevant in Visual Basic.
    ''' </summary>
    Friend WithEvents Label2 As Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading it into an Integer or Double needs a
    ''' conversion.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents Button1 As Button
    ''' <summary>
    ''' RadioButtons are mutually exclusive only among those sharing the same parent container, so
    ''' moving one to another GroupBox changes which choices exclude each other.
    ''' </summary>
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents Button3 As Button
    ''' <summary>
    ''' TextBox.Text returns a String, so any numeric input typed here must be parsed before use.
    ''' </summary>
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
End Class
