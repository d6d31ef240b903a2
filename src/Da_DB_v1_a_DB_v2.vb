''' <summary>
''' Converts a fixed-width text database into a backslash-delimited layout, for one of four folder
''' pairs at a time. Ticking a check box sets the source and target paths and loads the source
''' through carica into ListBox1. The convert button rebuilds every line into ListBox2, the save
''' button writes ListBox2 to the target file, and the close button asks for confirmation while the
''' result is unsaved. ntext also acts as a gate: carica clears it when the source is missing or
''' already converted, which stops the convert step.
''' </summary>
Public Class Da_DB_v1_a_DB_v2
   ''' <summary>
   ''' primadir is the start-up directory that every relative path is appended to; ntext is the
   ''' output path, and salvato holds "ko" after a load and "oK" after a save.
   ''' </summary>
   Dim nometext, primadir, ntext, salvato As String
   Private Sub button4_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
       Dim line, titolo, casa, anno, filename, [type], genere, flag, comm As String
       On Error Resume Next
       ' Any runtime error in the loop is skipped by On Error Resume Next; a null ntext means no
       ' convertible file is loaded.
       If ntext = Nothing Then Exit Sub
       ListBox2.Items.Clear()
       For i As Integer = 0 To ListBox1.Items.Count - 1
           ListBox1.SelectedIndex() = i
           line = ListBox1.SelectedItem
           ' Padding to 112 characters keeps every Substring below in range for short lines, so
           ' missing fields come out as blanks.
           line = line.PadRight(112, Chr(32))

           titolo = line.Substring(0, 28)
           titolo = titolo.PadRight(28, Chr(32))

           casa = line.Substring(29, 13)
           casa = casa.PadRight(13, Chr(32))

           anno = line.Substring(43, 4)
           anno = anno.PadRight(4, Chr(32))

           filename = line.Substring(48, 13)
           filename = filename.PadRight(13, Chr(32))

           [type] = line.Substring(62, 6)
           [type] = [type].PadRight(6, Chr(32))

           genere = line.Substring(69, 20)
           genere = genere.PadRight(20, Chr(32))

           ' The flag sits at column 89 straight after the genre, with no separating column as the
           ' earlier fields have.
           flag = line.Substring(89, 1)
           flag = flag.PadRight(1, Chr(32))

           ' The comment field exists only in the output and is always 19 spaces.
           comm = " "
           comm = comm.PadRight(19, Chr(32))

           ' Eight fields of 28+13+4+13+6+20+1+19 = 104 characters plus nine backslashes give 113
           ' characters, the length carica treats as already converted.
           ListBox2.Items.Add("\" + titolo + "\" + casa + "\" + anno + "\" + filename + "\" + [type] + "\" + genere + "\" + flag + "\" + comm + "\")

       Next
   End Sub
   Private Sub Add_iMsx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       ' Captured once at load, so later changes of the working directory don't move the files.
       primadir = CurDir()
   End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim uscita As Integer
        If salvato = "ko" Or salvato = Nothing Then
            uscita = MsgBox("No Saved D2msx, Close or Not", MsgBoxStyle.YesNo, "Save ?")
        End If
        ' uscita stays 0 when no prompt was shown, so a saved result closes directly.
        If uscita = vbYes Or uscita = 0 Then
            Me.Close()
        End If
    End Sub
   Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
       Dim riga As Integer
       If ListBox2.Items.Count = 0 Then Exit Sub
       ' Writes to the target path in ntext, not the loaded source, overwriting any existing file.
       Dim scrivi As New System.IO.StreamWriter(primadir + ntext)
       For riga = 0 To ListBox2.Items.Count - 1
           ListBox2.SelectedIndex() = riga
           scrivi.WriteLine(ListBox2.SelectedItem)
       Next
       scrivi.Close()
       ListBox1.SelectedIndex() = 0
       salvato = "oK"
   End Sub
    Sub carica(ByVal nometext As String)

        Dim patho As String = primadir + nometext

        Dim primariga As String
        Dim lines() As String

        ListBox2.Items.Clear()
        ListBox1.Items.Clear()

        Dim fileesiste As Boolean = My.Computer.FileSystem.FileExists(patho)
        If fileesiste = False Then
            ListBox1.Items.Add("Nonexistent file in :   " + patho)
            ntext = Nothing
            Exit Sub
        End If

        lines = System.IO.File.ReadAllLines(patho)
        For Each line As String In lines
            ' Lines are trimmed on loading; a converted line ends in a backslash, so its length
            ' stays 113.
            ListBox1.Items.Add(line.Trim)
        Next
        ' An empty file leaves ntext set and nothing to select.
        If lines.Length = 0 Then Exit Sub

        ListBox1.SelectedIndex() = 0
        primariga = ListBox1.SelectedItem
        ' Only the first line is measured to detect a file that was already converted.
        If primariga.Length = 113 Then
            ListBox1.Items.Clear()
            ListBox1.Items.Add(" Db already formatted ")
            ntext = Nothing
            Exit Sub
        End If
        salvato = "ko"
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking the other boxes fires their handlers, which do nothing because each acts only
        ' when checked.
        If CheckBox1.Checked = True Then
            ntext = "\msx1\D2msx1.txt"
            nometext = "\msx1\dmsx1.txt"
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            carica(nometext)
        End If
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            ntext = "\msx2\D2msx2.txt"
            nometext = "\msx2\dmsx2.txt"
            CheckBox1.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            carica(nometext)
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            ntext = "\msx2+\D2msx2+.txt"
            nometext = "\msx2+\dmsx2+.txt"
            CheckBox2.Checked = False
            CheckBox1.Checked = False
            CheckBox4.Checked = False
            carica(nometext)
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            ntext = "\turbo\D2turbo.txt"
            nometext = "\turbo\dTurbo.txt"
            CheckBox1.Checked = False
            CheckBox3.Checked = False
            CheckBox2.Checked = False
            carica(nometext)
        End If
    End Sub
End Class
