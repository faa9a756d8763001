''' <summary>Listing, ticking, ordering and the labels.</summary>
Public Class ListTests
    Inherits FormTest

    <Fact>
    Public Sub CpkFolder_ListsCpksWithDt80First()
        MakeFiles("b.cpk", "dt80_x.cpk", "a.cpk", "notes.txt")
        Start()

        Load("")

        ' The dt80 name comes first even though it was written second. The rest are sorted before
        ' comparing because their order is not fixed, and notes.txt is not listed because it is
        ' not a .cpk.
        Assert.Equal("dt80_x.cpk", Main.CheckedListBox1.Items(0))
        Assert.Equal({"a.cpk", "b.cpk"}, Main.CheckedListBox1.Items.Cast(Of String).Skip(1).OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub DpFileList_FillsSelectionPicksDlcAndTicksCpks()
        MakeFiles("a.cpk", "b.cpk", "z.cpk")
        ' Key 3 matches the "DLC 3" row of TestList. "A.CPK" still ticks a.cpk, so names match
        ' regardless of case, and b.cpk stays unticked because it is not in the file.
        Dim dp = WriteDp(3, "z.cpk", "A.CPK")
        Start()

        Load(dp)

        Assert.Equal({"z.cpk", "A.CPK"}, Selected())
        Assert.Equal("DLC 3", Main.CmbDLC.Text)
        Assert.Equal({"a.cpk", "z.cpk"}, Checked().OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub DpFileList_WithNoMatchingDlc_KeepsTheChosenVersion()
        ' Key 9 matches none of TestList's rows 1 to 3.
        Dim dp = WriteDp(9, "a.cpk")
        Start()
        Main.CmbDLC.SelectedIndex = 0

        Load(dp)

        Assert.Equal("DLC 1", Main.CmbDLC.Text)
    End Sub

    <Fact>
    Public Sub TickingACpk_AddsAndRemovesItFromTheSelection()
        MakeFiles("a.cpk", "b.cpk")
        Start()
        Load("")
        Dim b = Main.CheckedListBox1.Items.IndexOf("b.cpk")

        ' The item is selected before it is ticked, as a mouse click would do.
        Main.CheckedListBox1.SelectedIndex = b
        Main.CheckedListBox1.SetItemChecked(b, True)
        Assert.Equal({"b.cpk"}, Selected())

        Main.CheckedListBox1.SetItemChecked(b, False)
        Assert.Empty(Selected())
    End Sub

    <Fact>
    Public Sub TickingALongName_AsksFirst()
        ' 29 characters plus ".cpk" make 33, one more than the 32-byte name field of a record.
        Dim longName = New String("x"c, 29) & ".cpk"
        MakeFiles(longName)
        Start()
        Load("")
        Main.CheckedListBox1.SelectedIndex = 0

        ' Answering No leaves the item unticked and out of the selection, and the Yes below ticks
        ' it.
        Dim box = Answer(DialogResult.No)
        Main.CheckedListBox1.SetItemChecked(0, True)
        Assert.Equal("Cpk File Name is too long", box.Caption)
        Assert.Empty(Checked())
        Assert.Empty(Selected())

        Answer(DialogResult.Yes)
        Main.CheckedListBox1.SetItemChecked(0, True)
        Assert.Equal({longName}, Checked())
        Assert.Equal({longName}, Selected())
    End Sub

    <Fact>
    Public Sub CheckAll_TicksEveryCpkThenClears()
        MakeFiles("a.cpk", "b.cpk")
        Start()
        Load("")

        Main.ChkAll.Checked = True
        Assert.Equal(2, Checked().Length)
        Assert.Equal(Main.CheckedListBox1.Items.Cast(Of String).ToArray(), Selected())

        Main.ChkAll.Checked = False
        Assert.Empty(Checked())
        Assert.Empty(Selected())
    End Sub

    <Fact>
    Public Sub UncheckAll_UnticksAndClears()
        MakeFiles("a.cpk", "b.cpk")
        Start()
        Load(WriteDp(1, "a.cpk", "b.cpk"))

        ' BtnUnchekAll is the form's name for the button.
        Main.BtnUnchekAll.PerformClick()

        Assert.Empty(Checked())
        Assert.Empty(Selected())
    End Sub

    <Fact>
    Public Sub DragAndDrop_MovesTheNameWhereItIsDropped()
        MakeFiles("a.cpk", "b.cpk", "c.cpk")
        Start()
        Load(WriteDp(1, "a.cpk", "b.cpk", "c.cpk"))
        Dim list = Main.ListBox1
        list.SelectedIndex = 2
        ' The drop point is 2 pixels inside the first row, converted to screen coordinates as
        ' DragEventArgs expects.
        Dim item = list.GetItemRectangle(0)
        Dim drop = list.PointToScreen(New Point(item.X + 2, item.Y + 2))
        ' list.Text is the selected item, "c.cpk" at index 2, so that name is what gets dragged.
        Dim args As New DragEventArgs(New DataObject(DataFormats.Text, list.Text), 0, drop.X, drop.Y, DragDropEffects.All, DragDropEffects.None)
        ' Under Mono the selection follows the mouse while the button is held.
        list.SelectedIndex = 0

        Raise(list, "OnDragOver", args)
        Raise(list, "OnDragDrop", args)

        ' Move is the effect that the drag-over handler must have set.
        Assert.Equal(DragDropEffects.Move, args.Effect)
        Assert.Equal({"c.cpk", "a.cpk", "b.cpk"}, Selected())
    End Sub

    <Fact>
    Public Sub Reload_ReadsBothListsAgain()
        MakeFiles("a.cpk")
        Start()
        Load(WriteDp(1, "a.cpk"))
        MakeFiles("b.cpk")
        ' WriteDp overwrites the same DpFileList.bin. a.cpk stays in the folder, so the reload
        ' lists two CPKs but selects only b.cpk.
        WriteDp(1, "b.cpk")

        Main.BtnReload.PerformClick()

        Assert.Equal(2, Main.CheckedListBox1.Items.Count)
        Assert.Equal({"b.cpk"}, Selected())
        Assert.Equal({"b.cpk"}, Checked())
    End Sub

    <Fact>
    Public Sub Timer_ShowsCountsAndEmptyListLabels()
        Start()
        ' 500 milliseconds give the 200-millisecond timer at least two ticks.
        Pump(500)
        Assert.True(Main.LblNoCpk1.Visible)
        Assert.True(Main.LblNoCpk2.Visible)
        Assert.Equal("MODs List: 0", Main.Label4.Text)

        MakeFiles("a.cpk", "b.cpk")
        Load(WriteDp(1, "a.cpk"))
        Pump(500)
        Assert.False(Main.LblNoCpk1.Visible)
        Assert.False(Main.LblNoCpk2.Visible)
        ' Label4 counts the CPKs in the folder (2), while Label5 below counts only those in
        ' DpFileList.bin (1).
        Assert.Equal("MODs List: 2", Main.Label4.Text)
        Assert.Equal("Selected MODs: 1", Main.Label5.Text)
    End Sub

    <Fact>
    Public Sub BlogLink_ColourFollowsTheMouse()
        Start()
        ' The point (2, 2) is inside the label.
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)

        Raise(Main.LblLink, "OnMouseMove", mouse)
        Assert.Equal(Color.Red, Main.LblLink.ForeColor)
        Raise(Main.LblLink, "OnMouseDown", mouse)
        Assert.Equal(Color.DarkRed, Main.LblLink.ForeColor)
        Raise(Main.LblLink, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(Color.White, Main.LblLink.ForeColor)
    End Sub
End Class
