' Drives the real window as the program does: the catalogue folder is the current folder when the
' form loads. The current folder is one for the process, so these tests stay in one class and run
' one after another.
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh random folder under the temp path, so each test's catalogues and saved files start
    ''' from nothing and are removed in Dispose.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private form As Da_DB_v1_a_DB_v2

    ' A v1 line whose fields fill their columns, so that a shifted column shows.
    Const FullLine As String = "Metal Gear 2 Solid Snake MSX Konami Co Ltd 1990 mgear2_a1.rom ROM512 Action stealth games1"

    ''' <summary>
    ''' Writes a catalogue at a path relative to the test folder, creating its family subfolder
    ''' first; any earlier file of that name is overwritten.
    ''' </summary>
    Private Sub Write(catalogue As String, ParamArray lines() As String)
        Dim file As String = Path.Combine(folder, catalogue)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        System.IO.File.WriteAllLines(file, lines)
    End Sub

    Private Function Open(catalogue As String, ParamArray lines() As String) As Da_DB_v1_a_DB_v2
        Write(catalogue, lines)
        ' Order matters here: the catalogue must exist and the current folder must be set before
        ' the form is built, because the form reads relative to the current folder.
        Directory.SetCurrentDirectory(folder)
        form = New Da_DB_v1_a_DB_v2()
        form.Show()
        Return form
    End Function

    Private Shared Function Items(list As System.Windows.Forms.ListBox) As String()
        ' Every list item must be a String, or the cast throws.
        Return list.Items.Cast(Of String)().ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing Then form.Dispose()
        ' Moves the process out of the test folder before deleting it recursively, so the folder
        ' being removed is not the current one.
        Directory.SetCurrentDirectory(Path.GetTempPath())
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub ProgramStartsAndKeepsRunning()
        Write("msx1/dmsx1.txt", FullLine)
        ' Runs the built program under mono with the test folder as its working folder, so it
        ' finds msx1/dmsx1.txt there.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AddiMsx.exe") & """")
        start.WorkingDirectory = folder
        start.UseShellExecute = False
        Using program As Process = Process.Start(start)
            ' The program passes only if it is still running after 5 seconds; it is then killed so
            ' no process outlives the test.
            Dim exited As Boolean = program.WaitForExit(5000)
            If Not exited Then program.Kill()
            Assert.False(exited)
        End Using
    End Sub

    <Fact>
    Public Sub CheckingABoxLoadsItsCatalogueTrimmedAndUnchecksTheOthers()
        ' CheckBox3's msx2+ catalogue does not exist; checking CheckBox1 afterwards must uncheck
        ' it and show the msx1 lines with outer spaces trimmed.
        Dim f = Open("msx1/dmsx1.txt", "  Nemesis  ", FullLine)
        f.CheckBox3.Checked = True
        f.CheckBox1.Checked = True
        Assert.Equal({"Nemesis", FullLine}, Items(f.ListBox1))
        Assert.False(f.CheckBox3.Checked)
    End Sub

    <Fact>
    Public Sub EachFamilyReadsAndSavesInItsOwnFolder()
        Dim f = Open("msx1/dmsx1.txt", "Msx1")
        Dim families = {
            New With {.Box = f.CheckBox1, .Read = "msx1/dmsx1.txt", .Saved = "msx1/D2msx1.txt"},
            New With {.Box = f.CheckBox2, .Read = "msx2/dmsx2.txt", .Saved = "msx2/D2msx2.txt"},
            New With {.Box = f.CheckBox3, .Read = "msx2+/dmsx2+.txt", .Saved = "msx2+/D2msx2+.txt"},
            New With {.Box = f.CheckBox4, .Read = "turbo/dTurbo.txt", .Saved = "turbo/D2turbo.txt"}}
        For Each family In families
            ' Each catalogue's only line is its own path, so the saved file shows which catalogue
            ' it came from.
            Write(family.Read, family.Read)
            family.Box.Checked = True
            Assert.Equal({family.Read}, Items(f.ListBox1))
            f.Button4.PerformClick()
            f.Button2.PerformClick()
            Assert.StartsWith("\" & family.Read, System.IO.File.ReadAllText(Path.Combine(folder, family.Saved)))
        Next
    End Sub

    <Fact>
    Public Sub ConvertWritesTheFixedColumnsAndPadsShortLines()
        Dim f = Open("msx1/dmsx1.txt", FullLine, "Nemesis")
        f.CheckBox1.Checked = True
        f.Button4.PerformClick()
        ' Converting twice must still give exactly two lines. Field widths are 28, 13, 4, 13, 6,
        ' 20, 1 and 19; for example, "Nemesis" (7 characters) gets 21 spaces to reach 28.
        f.Button4.PerformClick()
        Assert.Equal({
            "\Metal Gear 2 Solid Snake MSX\Konami Co Ltd\1990\mgear2_a1.rom\ROM512\Action stealth games\1\" & Space(19) & "\",
            "\Nemesis" & Space(21) & "\" & Space(13) & "\" & Space(4) & "\" & Space(13) & "\" & Space(6) & "\" & Space(20) & "\ \" & Space(19) & "\"},
            Items(f.ListBox2))
    End Sub

    <Fact>
    Public Sub SaveOverwritesAndEscThenClosesAtOnce()
        Dim f = Open("msx1/dmsx1.txt", "Nemesis")
        Dim saved As String = Path.Combine(folder, "msx1/D2msx1.txt")
        Write("msx1/D2msx1.txt", "old 1", "old 2", "old 3")
        f.Button2.PerformClick()
        ' Saving before any box is checked, and after checking but before converting, must leave
        ' the three old lines untouched.
        f.CheckBox1.Checked = True
        f.Button2.PerformClick()
        Assert.Equal({"old 1", "old 2", "old 3"}, System.IO.File.ReadAllLines(saved))
        f.Button4.PerformClick()
        f.Button2.PerformClick()
        ' After converting, saving replaces the whole file with the converted lines.
        Assert.Equal(Items(f.ListBox2), System.IO.File.ReadAllLines(saved))
        f.Button3.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub EmptyMissingOrAlreadyFormattedCatalogueSavesNothing()
        Dim f = Open("msx2+/dmsx2+.txt")
        f.CheckBox3.Checked = True
        Assert.Empty(Items(f.ListBox1))
        f.CheckBox1.Checked = True
        Assert.Equal({"Nonexistent file in :   " & folder & "\msx1\dmsx1.txt"}, Items(f.ListBox1))
        ' A first line of 113 characters makes the form report the catalogue as already formatted,
        ' and the later save leaves the old D2 file as it was.
        Write("msx2/dmsx2.txt", New String("x"c, 113), FullLine)
        Write("msx2/D2msx2.txt", "old")
        f.CheckBox2.Checked = True
        Assert.Equal({" Db already formatted "}, Items(f.ListBox1))
        f.Button2.PerformClick()
        Assert.Equal({"old"}, System.IO.File.ReadAllLines(Path.Combine(folder, "msx2/D2msx2.txt")))
    End Sub
End Class
