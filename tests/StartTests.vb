''' <summary>The start, the remembered paths, and the centred message boxes.</summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub Start_FillsDlcVersionsAndListsTheRememberedPaths()
        MakeFiles("a.cpk", "b.cpk")
        Dim dp = WriteDp(2, "b.cpk")
        ' The ini file is written with LF line endings and both keys before Start, so the form
        ' reads them as it opens.
        File.WriteAllText(IniFile, "[talrodex]" & vbLf & "cpk.path=" & Temp & vbLf & "dpfilelist.path=" & dp & vbLf)

        Start()

        Assert.Equal({"DLC 1", "DLC 2", "DLC 3"}, Main.CmbDLC.Items.Cast(Of String).ToArray())
        Assert.Equal(Temp, Main.TxtCpkPath.Text)
        Assert.Equal(dp, Main.TxtDpPath.Text)
        Assert.Equal(2, Main.CheckedListBox1.Items.Count)
        Assert.Equal({"b.cpk"}, Selected())
        ' Key 2 in DpFileList.bin picks "DLC 2".
        Assert.Equal("DLC 2", Main.CmbDLC.Text)
    End Sub

    <Fact>
    Public Sub Closing_RemembersBothPathsForTheNextStart()
        Dim dp = WriteDp(1, "a.cpk")
        Start()
        Main.TxtCpkPath.Text = Temp
        Main.TxtDpPath.Text = dp
        ' Closing writes the ini file. The next Start gets a fresh default instance, because the
        ' closed form has been disposed.
        Main.Close()

        Start()
        Assert.Equal(Temp, Main.TxtCpkPath.Text)
        Assert.Equal(dp, Main.TxtDpPath.Text)

        ' A second close replaces the values; a remembered DpFileList.bin that is gone comes back empty.
        Main.TxtCpkPath.Text = DataDir
        Main.Close()
        File.Delete(dp)
        Start()
        Assert.Equal(DataDir, Main.TxtCpkPath.Text)
        Assert.Equal("", Main.TxtDpPath.Text)
        ' Exactly two key lines show that the second close rewrote the values rather than
        ' appending new ones.
        Assert.Equal(2, File.ReadAllLines(IniFile).Count(Function(line) line.Contains("=")))
    End Sub

    <Fact>
    Public Sub Start_WithAKeyMissing_LeavesItsPathEmpty()
        Dim dp = WriteDp(1, "a.cpk")
        ' Only the dpfilelist key is present.
        File.WriteAllText(IniFile, "[talrodex]" & vbLf & "dpfilelist.path=" & dp & vbLf)

        Start()

        Assert.Equal("", Main.TxtCpkPath.Text)
        Assert.Equal(dp, Main.TxtDpPath.Text)
    End Sub

    <Fact>
    Public Sub MessageBox_OpensCentredOnTheMainWindow()
        Start()
        ' Moving the window apart from the screen centre means a box centred on the screen would
        ' fail the check.
        Main.Location = New Point(10, 20)
        Dim box = Answer(DialogResult.OK)

        ' Apply with nothing loaded shows a message box.
        Main.BtnApply.PerformClick()

        Dim centre = Main.Bounds.Location + New Size(Main.Width \ 2, Main.Height \ 2)
        Dim boxCentre = box.Bounds.Location + New Size(box.Bounds.Width \ 2, box.Bounds.Height \ 2)
        ' A margin of 2 pixels absorbs the rounding of the integer halvings in both centre
        ' calculations.
        Assert.InRange(boxCentre.X, centre.X - 2, centre.X + 2)
        Assert.InRange(boxCentre.Y, centre.Y - 2, centre.Y + 2)
    End Sub
End Class
