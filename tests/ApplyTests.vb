''' <summary>The DLC version's header and the rewritten DpFileList.bin.</summary>
Public Class ApplyTests
    Inherits FormTest

    ''' <summary>
    ''' The list written here has 20 rows, and row n is "n;DLC n" followed by 16 fields of Hex(n).
    ''' Row 20 therefore carries the field "14", which is the byte 20, sixteen times.
    ''' </summary>
    <Fact>
    Public Sub ChosenDlcVersion_BecomesTheRecordHeader()
        ' The list holds more than 16 versions, and a later one is chosen.
        File.WriteAllText(DlcList, String.Concat(Enumerable.Range(1, 20).Select(Function(n) n & ";DLC " & n & String.Concat(Enumerable.Repeat(";" & Hex(n), 16)) & vbCrLf)))
        MakeFiles("a.cpk")
        Dim dp = WriteDp(1, "a.cpk")
        Start()
        Load(dp)

        ' Index 19 is the twentieth row, "DLC 20". It lies past the first 16 versions, which is
        ' why the list is made longer than 16.
        Main.CmbDLC.SelectedIndex = 19
        ' The answer is queued before the click because PerformClick does not return until the
        ' message box closes, and the queued callback runs inside the box's modal loop.
        Answer(DialogResult.OK)
        Main.BtnApply.PerformClick()

        Dim header = File.ReadAllBytes(dp).Take(16).ToArray()
        ' Byte 4 holds the record count that Apply writes. With one record that count is 1, so it
        ' is set to 20 here to leave only the version bytes under test.
        header(4) = 20
        Assert.Equal(Enumerable.Repeat(CByte(20), 16), header)
    End Sub

    <Fact>
    Public Sub Apply_BacksUpAndWritesCountedDownRecords()
        MakeFiles("a.cpk", "bb.cpk")
        Dim dp = WriteDp(2, "old.cpk")
        ' The file is read before Apply so the .bak copy can be compared with it byte for byte.
        Dim old = File.ReadAllBytes(dp)
        Start()
        Load(dp)
        Main.ChkAll.Checked = True

        Dim box = Answer(DialogResult.OK)
        Main.BtnApply.PerformClick()

        Assert.Equal("Mods successfully applied", box.Message)
        Assert.Equal(old, File.ReadAllBytes(dp & ".bak"))
        Dim data = File.ReadAllBytes(dp)
        ' Two records of 48 bytes each, a 16-byte header plus a 32-byte name, make 96 bytes.
        Assert.Equal(96, data.Length)
        For record = 0 To 1
            Dim header = data.Skip(48 * record).Take(16).ToArray()
            ' Byte 4 counts down, from 2 in the first record to 1 in the second.
            Assert.Equal(CByte(2 - record), header(4))
            header(4) = 2
            Assert.Equal(Enumerable.Repeat(CByte(2), 16), header)
            ' Names are written in ListBox1 order, with NULs padding them to 32 bytes.
            Assert.Equal(Main.ListBox1.Items(record).ToString().PadRight(32, Chr(0)), Text.Encoding.ASCII.GetString(data, 48 * record + 16, 32))
        Next
    End Sub

    <Fact>
    Public Sub Apply_SaysWhatIsMissing()
        MakeFiles("a.cpk")
        Start()
        ' An empty DpFileList.bin path is passed, so each click below fails on the next missing
        ' input in turn: CPKs first, then the DLC version, then the file.
        Load("")

        Dim box = Answer(DialogResult.OK)
        Main.BtnApply.PerformClick()
        Assert.Equal("No CPKs Selected!", box.Message)

        Main.ChkAll.Checked = True
        box = Answer(DialogResult.OK)
        Main.BtnApply.PerformClick()
        Assert.Equal("Please select DLC version", box.Message)

        Main.CmbDLC.SelectedIndex = 0
        box = Answer(DialogResult.OK)
        Main.BtnApply.PerformClick()
        Assert.Equal("Please select DpFileList.bin file!", box.Message)
    End Sub
End Class
