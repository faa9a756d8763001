Imports System.Reflection
Imports System.Threading
Imports AppForm = eFootball_2021_Mod_Manager.Form1

''' <summary>
''' Base of the tests: each test gets its own temporary folder, a DLC list of its own in the
''' program's data folder (rows "DLC n" of 16 bytes n), no remembered paths, and Form1 opened as the
''' program opens it: the default instance that MyApplication makes the main form.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Shared ReadOnly DataDir As String = Path.Combine(eFootball_2021_Mod_Manager.My.MyProject.Application.Info.DirectoryPath, "data")
    Protected Shared ReadOnly DlcList As String = Path.Combine(DataDir, "DLC21.db")
    Protected Shared ReadOnly IniFile As String = Path.Combine(DataDir, "app.ini")
    Protected ReadOnly Temp As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Protected Main As AppForm
    Private ReadOnly shippedList As String = File.ReadAllText(DlcList)

    Protected Const TestList As String = "; x;Name;16 bytes" & vbCrLf & "1;DLC 1;01;01;01;01;01;01;01;01;01;01;01;01;01;01;01;01" & vbCrLf &
        "# another comment" & vbCrLf & vbCrLf & "2;DLC 2;02;02;02;02;02;02;02;02;02;02;02;02;02;02;02;02" & vbCrLf &
        "3;DLC 3;03;03;03;03;03;03;03;03;03;03;03;03;03;03;03;03" & vbCrLf

    Protected Sub New()
        File.Delete(IniFile)
        File.WriteAllText(DlcList, TestList)
    End Sub

    Protected Sub Start()
        Main = eFootball_2021_Mod_Manager.My.MyProject.Forms.Form1
        Main.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Empty files of these names in the test's folder.</summary>
    Protected Sub MakeFiles(ParamArray names As String())
        For Each name In names
            File.WriteAllBytes(Path.Combine(Temp, name), {})
        Next
    End Sub

    ''' <summary>A DpFileList.bin in the test's folder: 48-byte records whose headers are 16 bytes of key.</summary>
    Protected Function WriteDp(key As Byte, ParamArray names As String()) As String
        Dim data As New List(Of Byte)
        For Each name In names
            data.AddRange(Enumerable.Repeat(key, 16))
            data.AddRange(Text.Encoding.ASCII.GetBytes(name.PadRight(32, Chr(0))))
        Next
        Dim dp = Path.Combine(Temp, "DpFileList.bin")
        File.WriteAllBytes(dp, data.ToArray())
        Return dp
    End Function

    ''' <summary>Points Form1 at a folder and a DpFileList.bin and reloads, as Browse does.</summary>
    Protected Sub Load(dp As String)
        Main.TxtCpkPath.Text = Temp
        Main.TxtDpPath.Text = dp
        Main.BtnReload.PerformClick()
    End Sub

    Protected Function Checked() As String()
        Return Main.CheckedListBox1.CheckedItems.Cast(Of String).ToArray()
    End Function

    Protected Function Selected() As String()
        Return Main.ListBox1.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>Lets the form's messages and its 200 ms timer run.</summary>
    Protected Shared Sub Pump(milliseconds As Integer)
        Dim clock = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Calls a control's protected On... method, as the windowing system does.</summary>
    Protected Shared Sub Raise(target As Control, method As String, args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Protected Class SeenBox
        Public Caption As String
        Public Message As String
        Public Bounds As Rectangle
    End Class

    ''' <summary>
    ''' Answers the next message box: from inside its modal loop it reads the box, a turn after the
    ''' box has shown so that CenterMsgBox has had its turn, and closes it with answer.
    ''' </summary>
    Protected Function Answer(result As DialogResult) As SeenBox
        Dim seen As New SeenBox
        Dim waited As Boolean = False
        Dim look As MethodInvoker = Nothing
        look = Sub()
                   For Each box As Form In Application.OpenForms
                       If box IsNot Main AndAlso box.Modal Then
                           If waited Then
                               seen.Caption = box.Text
                               seen.Message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                               seen.Bounds = box.Bounds
                               box.DialogResult = result
                               Return
                           End If
                           waited = True
                       End If
                   Next
                   Main.BeginInvoke(look)
               End Sub
        Main.BeginInvoke(look)
        Return seen
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then Main.Close()
        File.WriteAllText(DlcList, shippedList)
        File.Delete(IniFile)
        Directory.Delete(Temp, True)
    End Sub
End Class
