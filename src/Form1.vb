' Lets the user choose which .cpk files go into a binary list file, set their order, and write
' that list back out. The .cpk files found in a folder fill CheckedListBox1, while ListBox1 holds
' the chosen names in order and can be reordered by dragging; while loadstatus is True, ticking or
' unticking a row adds or removes its name. DP_READ parses an existing list file into ListBox1,
' selects the CmbDLC row that matches its header, and calls LBtoCLB to mirror the ticks. BtnApply
' writes one 48-byte record per chosen name, using the 16-byte DlcPattern taken from the selected
' DLC21.db row. Both paths are kept in an ini file between runs.
Imports System.IO
Public Class Form1
    ''' <summary>
    ''' Gates CheckedListBox1_ItemCheck: only when True do tick changes edit ListBox1. Code that
    ''' sets ticks itself turns it off first, so ListBox1 is not edited a second time.
    ''' </summary>
    Private loadstatus As Boolean = False
    Private MyPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Holds one row of 16 bytes per line of DLC21.db, resized in MuatDLC. Row d matches CmbDLC
    ''' item d.
    ''' </summary>
    Private ArrDLC(15, 15) As Byte
    ''' <summary>
    ''' The 16-byte header written before each name in BtnApply_Click. It is filled from ArrDLC when
    ''' a CmbDLC row is chosen, and byte 4 is overwritten for every record.
    ''' </summary>
    Private DlcPattern(15) As Byte
    Private AppCfg As String = MyPath & "\data\app.ini"
    ''' <summary>
    ''' A selected row gets an aqua fill, and its text is drawn in blue whatever its state.
    ''' </summary>
    Private Sub CheckedListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles CheckedListBox1.DrawItem
        e.DrawBackground()
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.Graphics.FillRectangle(Brushes.Aqua, e.Bounds)
        End If
        If e.Index >= 0 Then
            Using br As SolidBrush = New SolidBrush(Color.Blue)
                e.Graphics.DrawString(CheckedListBox1.GetItemText(CheckedListBox1.Items(e.Index)), e.Font, br, e.Bounds)
            End Using
        End If
        e.DrawFocusRectangle()
    End Sub
    ''' <summary>
    ''' Same drawing as CheckedListBox1, except that the text uses the item's own fore colour.
    ''' </summary>
    Private Sub ListBox1_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        e.DrawBackground()
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            e.Graphics.FillRectangle(Brushes.Aqua, e.Bounds)
        End If
        If e.Index >= 0 Then
            Using br As SolidBrush = New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(ListBox1.GetItemText(ListBox1.Items(e.Index)), e.Font, br, e.Bounds)
            End Using
        End If
        e.DrawFocusRectangle()
    End Sub
    Private Sub ListBox1_DragDrop(sender As Object, e As DragEventArgs) Handles ListBox1.DragDrop
        ' The data is the item text set in ListBox1_MouseDown. IndexOf returns the first item with
        ' that text, so with duplicate names the first copy is the one moved.
        Dim draggedName As Object = e.Data.GetData(DataFormats.Text)
        Dim dragged As Integer = ListBox1.Items.IndexOf(draggedName)
        Dim target As Integer = ListBox1.IndexFromPoint(ListBox1.PointToClient(New Point(e.X, e.Y)))
        ListBox1.Items.Insert(target, draggedName)
        ' The dragged item moves one place down when the name is inserted above it. Removing it
        ' after the insert turns the drag into a move. The dragged item is found by its name, as the
        ' selection may follow the mouse during the drag.
        ListBox1.Items.RemoveAt(If(target <= dragged, dragged + 1, dragged))
    End Sub
    Private Sub ListBox1_DragOver(sender As Object, e As DragEventArgs) Handles ListBox1.DragOver
        ' A drop is refused unless DragOver sets an effect, and Move matches the
        ' insert-then-remove in DragDrop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseDown
        ' Every mouse down starts a drag carrying the selected item's text. DoDragDrop returns
        ' only once the drag has ended, so the next line runs after any drop.
        Me.ListBox1.DoDragDrop(Me.ListBox1.Text, DragDropEffects.All)
        Me.ListBox1.Items.Remove("")
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtCpkPath.Text = ReadINI("talrodex", "cpk.path", AppCfg)
        TxtDpPath.Text = ReadINI("talrodex", "dpfilelist.path", AppCfg)
        ' A stored list path whose file is gone is cleared, so the reload skips DP_READ and Apply
        ' asks for a file.
        If IO.File.Exists(TxtDpPath.Text) = False Then
            TxtDpPath.Text = ""
        End If

        ' The DLC list must be loaded before the reload below, because DP_READ calls CekVersiDLC,
        ' which searches CmbDLC and ArrDLC to select the matching version.
        MuatDLC()

        BtnReload_Click(sender, New EventArgs)
        BtnApply.Select()
    End Sub
    ''' <summary>
    ''' When ticked, loadstatus is False so ItemCheck does not add names; ListBox1 is instead
    ''' rebuilt in CheckedListBox1 order. When unticked, each untick removes its name, and the Clear
    ''' then empties whatever is left.
    ''' </summary>
    Private Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAll.CheckedChanged
        If ChkAll.Checked = True Then
            loadstatus = False
            ListBox1.Items.Clear()
            For i = 0 To CheckedListBox1.Items.Count - 1
                ' CheckState converts to Boolean here, so Checked gives True and Unchecked gives
                ' False.
                CheckedListBox1.SetItemChecked(i, ChkAll.CheckState)
                ListBox1.Items.Add(CheckedListBox1.Items(i))
            Next
        Else
            loadstatus = True
            For i = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemChecked(i, ChkAll.CheckState)
            Next
            ListBox1.Items.Clear()
        End If
    End Sub
    Private Sub BtnBrowse1_Click(sender As Object, e As EventArgs) Handles BtnBrowse1.Click
        Dim pes As New FolderBrowserDialog()
        pes.ShowNewFolderButton = False

        If pes.ShowDialog() = DialogResult.OK Then
            TxtCpkPath.Text = pes.SelectedPath
            MuatCpk()
            ' A DpFileList.bin in the chosen folder becomes the target file. Reading it fills
            ' ListBox1 and ticks the names it lists.
            If IO.File.Exists(pes.SelectedPath & "\DpFileList.bin") Then
                TxtDpPath.Text = pes.SelectedPath & "\DpFileList.bin"
                DP_READ(TxtDpPath.Text)
            End If
            loadstatus = True
        End If

    End Sub
    Private Sub BtnBrowse2_Click(sender As Object, e As EventArgs) Handles BtnBrowse2.Click
        Dim pes As New OpenFileDialog()
        pes.FileName = "DpFileList.bin"
        pes.Filter = "Bin file|*.bin"
        If pes.ShowDialog() = DialogResult.OK Then
            TxtDpPath.Text = pes.FileName
            DP_READ(TxtDpPath.Text)
        End If
    End Sub
    ''' <summary>
    ''' Names starting with "dt80" (case-sensitive) are listed first and the rest after, each group
    ''' in the order GetFiles returns.
    ''' </summary>
    Private Sub MuatCpk()

        CheckedListBox1.Items.Clear()
        If IO.Directory.Exists(TxtCpkPath.Text) Then
            For Each ff As String In IO.Directory.GetFiles(TxtCpkPath.Text, "*.cpk")
                If IO.Path.GetFileName(ff).StartsWith("dt80") Then CheckedListBox1.Items.Add(IO.Path.GetFileName(ff))
            Next
            For Each f As String In IO.Directory.GetFiles(TxtCpkPath.Text, "*.cpk")
                If Not IO.Path.GetFileName(f).StartsWith("dt80") Then CheckedListBox1.Items.Add(IO.Path.GetFileName(f))
            Next

        End If
    End Sub
    ''' <summary>
    ''' A data line is anything not empty and not starting with ";" or "#". For example,
    ''' "a;Name;01;1F" gives dlc = "Name;01;1F", the item "Name", and bytes 0x01 and 0x1F in row j.
    ''' On Error Resume Next skips any statement that throws and continues with the next one.
    ''' </summary>
    Private Sub MuatDLC()
        On Error Resume Next
        Dim i As Integer
        Dim AR() As String = IO.File.ReadAllLines(MyPath & "\data\DLC21.db")
        ReDim ArrDLC(AR.Length - 1, 15)
        Dim j As Integer = 0
        For i = 0 To AR.Length - 1
            If Not (Mid(AR(i), 1, 1) = ";" Or Mid(AR(i), 1, 1) = "#" Or AR(i) = "") Then
                Dim dlc As String = AR(i).Substring(AR(i).IndexOf(";") + 1)
                CmbDLC.Items.Add(Mid(dlc, 1, dlc.IndexOf(";")))
                StrToBytes(j, Mid(dlc, dlc.IndexOf(";") + 2))
                ' j counts only the data lines, which keeps each ArrDLC row index equal to its
                ' CmbDLC item index. ArrDLC has a row of 16 bytes for each line of the file.
                j = j + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each ";"-separated field is read as a hex number through the "&amp;H" prefix and stored in
    ''' column m of the row.
    ''' </summary>
    Private Sub StrToBytes(_row As Integer, str As String)
        Dim ar() As String = Split(str, ";")
        For m = 0 To ar.Length - 1
            ArrDLC(_row, m) = CByte("&H" & ar(m))
        Next
    End Sub

    Private Sub CmbDLC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbDLC.SelectedIndexChanged
        ' Copies the chosen row into the header that BtnApply writes.
        For i = 0 To 15
            DlcPattern(i) = ArrDLC(CmbDLC.SelectedIndex, i)
        Next
    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' The name comes from the selected row rather than from e.Index.
        Dim cpkName As String = CheckedListBox1.SelectedItem

        If loadstatus Then 'check if is loading status
            If e.NewValue = CheckState.Checked Then
                ' 32 characters is the width of the name field in each 48-byte record. Setting
                ' e.NewValue to Unchecked below cancels the tick.
                If cpkName.Length <= 32 Then
                    ListBox1.Items.Add(cpkName)
                Else
                    If MessageBox.Show("Please rename it! Max. 32 Char" & vbNewLine & vbNewLine & "Are you sure want add this cpk?", "Cpk File Name is too long", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                        ListBox1.Items.Add(cpkName)
                    Else
                        e.NewValue = CheckState.Unchecked
                    End If
                End If
            Else
                ListBox1.Items.Remove(cpkName)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears every tick, then ticks each CheckedListBox1 item whose name equals a ListBox1 name,
    ''' ignoring case. loadstatus stays False throughout so these ticks do not add duplicates to
    ''' ListBox1, and it is set True at the end so user clicks edit ListBox1 again. A ListBox1 name
    ''' with no matching file simply stays in ListBox1.
    ''' </summary>
    Private Sub LBtoCLB()
        loadstatus = False

        If loadstatus = False Then
            For x = 0 To CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemCheckState(x, CheckState.Unchecked)
            Next
            For i = 0 To ListBox1.Items.Count - 1 Step 1
                For b = 0 To CheckedListBox1.Items.Count - 1 Step 1
                    If CheckedListBox1.Items(b).ToString.ToLower = ListBox1.Items(i).ToString.ToLower Then
                        CheckedListBox1.SetItemCheckState(b, CheckState.Checked)
                    End If
                Next
            Next
            loadstatus = True
        End If


    End Sub
    Private Sub RELOAD()
        CheckedListBox1.Items.Clear()
        ListBox1.Items.Clear()
        LBtoCLB()
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' Selecting a row turns on syncing, so the user's ticks start editing ListBox1.
        loadstatus = True
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Runs on each tick of Timer1, showing the "no cpk" labels and the counts of both lists.
        If CheckedListBox1.Items.Count < 1 Then
            LblNoCpk1.Visible = True
        Else
            LblNoCpk1.Visible = False
        End If
        If ListBox1.Items.Count < 1 Then
            LblNoCpk2.Visible = True
        Else
            LblNoCpk2.Visible = False
        End If
        Label4.Text = "MODs List: " & CheckedListBox1.Items.Count
        Label5.Text = "Selected MODs: " & ListBox1.Items.Count
    End Sub
    Private Sub DP_READ(file_path As String)
        On Error Resume Next
        ' Any failing statement is skipped by On Error Resume Next. ListBox1 is cleared first, so
        ' reading the file again does not duplicate names.
        If IO.File.Exists(file_path) = True Then
            Dim DpData() As Byte = IO.File.ReadAllBytes(file_path)
            Dim cpkn As String = String.Empty
            Dim p As Integer = &H10
            Dim dlc As String = String.Empty
            ListBox1.Items.Clear()
            ' Each record is 0x30 bytes and its name field starts 0x10 bytes in, so a 96-byte file
            ' gives 2 records; bytes left over after the last whole record are not read.
            For m = 1 To DpData.Length \ &H30 Step 1
                For k = p To p + 31 Step 1
                    ' Zero bytes are skipped rather than ending the name, and every other byte
                    ' becomes one character.
                    If DpData(k) = &H0 Then
                    Else
                        cpkn = cpkn & Chr(DpData(k))
                    End If
                Next
                ListBox1.Items.Add(cpkn)
                cpkn = String.Empty
                p = p + 48
            Next

            ' Bytes 8 to 15 of the first record's header are joined as Hex strings without leading
            ' zeros, so 0x0A gives "A". CekVersiDLC builds the same form from ArrDLC, so both
            ' sides compare alike.
            For x = &H8 To &HF Step 1
                dlc = dlc & Hex(DpData(x))
            Next

            CekVersiDLC(dlc)
            LBtoCLB()
        End If
    End Sub
    ''' <summary>
    ''' Selects the first CmbDLC row whose columns 8 to 15 give the same string. Selecting it raises
    ''' SelectedIndexChanged, which loads DlcPattern. If no row matches, the selection is left as it
    ''' was.
    ''' </summary>
    Private Sub CekVersiDLC(v As String)
        Dim _read As String = String.Empty
        For d = 0 To CmbDLC.Items.Count - 1 Step 1
            For x = 8 To 15
                _read = _read & Hex(ArrDLC(d, x))
            Next
            If _read = v Then
                CmbDLC.SelectedIndex = d
                Exit For
            Else
                _read = String.Empty
                Continue For
            End If
        Next
    End Sub
    Private Sub BtnApply_Click(sender As Object, e As EventArgs) Handles BtnApply.Click
        If ListBox1.Items.Count > 0 Then
            If CmbDLC.Text = "" Then
                MsgBoxShow("Please select DLC version", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                If File.Exists(TxtDpPath.Text) = True Then
                    ' Keeps a copy of the current file beside it, overwriting any earlier .bak.
                    System.IO.File.Copy(TxtDpPath.Text, TxtDpPath.Text & ".bak", True)
                    Dim spc As Byte = &H0
                    ' FileMode.Create truncates the existing file, so the new records replace the
                    ' old list entirely.
                    Dim stream As New FileStream(TxtDpPath.Text, FileMode.Create)
                    Dim writer As New BinaryWriter(stream)
                    Dim No As Integer = ListBox1.Items.Count
                    For x As Integer = 0 To ListBox1.Items.Count - 1
                        ' Byte 4 counts down, so with 3 names the records carry 3, 2 and 1.
                        DlcPattern(4) = No
                        writer.Write(DlcPattern)
                        ' ASCII encoding turns any non-ASCII character into "?". The loop below
                        ' pads with zero bytes up to 32, so a 10-character name gets 22 zeros and
                        ' its record is 16 + 32 = 48 bytes. A name longer than 32 gets no padding.
                        writer.Write(System.Text.Encoding.ASCII.GetBytes(ListBox1.Items(x)))
                        Dim panjang As Integer = 32 - ListBox1.Items(x).ToString.Length
                        Dim i As Integer = 1
                        While i <= panjang
                            writer.Write(spc)
                            i += 1
                        End While
                        No = No - 1
                        i = 0
                    Next
                    stream.Close()
                    writer.Close()
                    MsgBoxShow("Mods successfully applied", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MsgBoxShow("Please select DpFileList.bin file!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Else
            MsgBoxShow("No CPKs Selected!", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub BtnUnchekAll_Click(sender As Object, e As EventArgs) Handles BtnUnchekAll.Click
        ' ListBox1 is cleared regardless, so it ends up empty whichever way ItemCheck handles
        ' these unticks.
        For x = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(x, False)
        Next
        ListBox1.Items.Clear()
    End Sub

    Private Sub BtnReload_Click(sender As Object, e As EventArgs) Handles BtnReload.Click
        ' Rebuilds from disk: MuatCpk relists the folder, and DP_READ refills ListBox1 and
        ' restores the ticks through LBtoCLB.
        CheckedListBox1.Items.Clear()
        ListBox1.Items.Clear()
        Threading.Thread.Sleep(100)
        MuatCpk()
        If File.Exists(TxtDpPath.Text) Then DP_READ(TxtDpPath.Text)
    End Sub
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Both paths are saved here so that Form1_Load can restore them on the next start.
        WriteINI("talrodex", "cpk.path", TxtCpkPath.Text, AppCfg)
        WriteINI("talrodex", "dpfilelist.path", TxtDpPath.Text, AppCfg)
    End Sub


    Private Sub LblLink_Click(sender As Object, e As EventArgs) Handles LblLink.Click
        ' With a network available the link opens with the system's default handler; otherwise it
        ' is only shown in a message box.
        If My.Computer.Network.IsAvailable Then
            Process.Start("https://modblog.example")
        Else
            MsgBoxShow("https://modblog.example", "Official Blog", MessageBoxButtons.OK, MessageBoxIcon.None)
        End If
    End Sub
    Private Sub LblLink_MouseLeave(sender As Object, e As EventArgs) Handles LblLink.MouseLeave
        ' White at rest, red while the pointer moves over it, dark red while pressed.
        LblLink.ForeColor = Color.White
    End Sub
    Private Sub LblLink_MouseMove(sender As Object, e As MouseEventArgs) Handles LblLink.MouseMove
        LblLink.ForeColor = Color.Red
    End Sub

    Private Sub LblLink_MouseDown(sender As Object, e As MouseEventArgs) Handles LblLink.MouseDown
        LblLink.ForeColor = Color.DarkRed
    End Sub

    ''' <summary>
    ''' A single client is shared by BtnUpdateDlc_Click, which disposes of it after each attempt.
    ''' </summary>
    Public WithEvents wGetUpdate As New System.Net.WebClient
    ''' <summary>
    ''' Downloads the DLC list and compares it with the local DLC21.db, overwriting the file only
    ''' when they differ. MuatDLC reads the file only in Form1_Load, so the new list is used after a
    ''' restart.
    ''' </summary>
    Private Sub BtnUpdateDlc_Click(sender As Object, e As EventArgs) Handles BtnUpdateDlc.Click
        If My.Computer.Network.IsAvailable Then
            Dim UrlUpdate As String = "http://tiny.cc/eFootballDLCformat"
            Dim sr As StreamReader
            Try
                sr = New StreamReader(wGetUpdate.OpenRead(UrlUpdate))
                Dim fNew As String = sr.ReadToEnd
                Dim fOld As String = File.ReadAllText(MyPath & "\data\DLC21.db")
                If fOld <> fNew Then
                    Call File.WriteAllText(MyPath & "\data\DLC21.db", fNew)
                    MsgBoxShow("Update DLC list success, please restart this program", "Success", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                Else
                    MsgBoxShow("No update available," & vbCrLf & "you're using lastest DLC.", "Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception
                MsgBoxShow(ex.Message, "Update Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The reader is closed after the Try, whether or not the download failed.
            If sr IsNot Nothing Then sr.Close()
            wGetUpdate.Dispose()
        Else
            MsgBoxShow("No internet!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub


End Class
