Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>Update DLC List, against the update server's stand-in on 127.0.0.1.</summary>
Public Class UpdateTests
    Inherits FormTest

    Private Sub UseServer()
        ' Port 0 lets the system choose a free port, which is read back from LocalEndpoint.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' The thread is a background thread so the endless Serve loop does not keep the test
        ' process alive.
        Dim server As New Thread(Sub() UpdateServer.Serve(listener, Temp)) With {.IsBackground = True}
        server.Start()
        ' Through the proxy, the request line carries the whole URL, and the server answers with
        ' the file in Temp named after its last segment, here eFootballDLCformat.
        Main.wGetUpdate.Proxy = New WebProxy("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
    End Sub

    <Fact>
    Public Sub UpdateDlcList_ReplacesOnlyADifferentList()
        Start()
        UseServer()
        Dim newList = TestList & "4;DLC 4;04;04;04;04;04;04;04;04;04;04;04;04;04;04;04;04" & vbCrLf
        File.WriteAllText(Path.Combine(Temp, "eFootballDLCformat"), newList)

        ' The first fetch differs from the list, so its Yes replaces the list and a "Success" box
        ' follows. The second fetch is identical, so it only shows "Update" and leaves the file as
        ' it is.
        Dim box = Answer(DialogResult.Yes)
        Main.BtnUpdateDlc.PerformClick()
        Assert.Equal("Success", box.Caption)
        Assert.Equal(newList, File.ReadAllText(DlcList))

        box = Answer(DialogResult.OK)
        Main.BtnUpdateDlc.PerformClick()
        Assert.Equal("Update", box.Caption)
        Assert.Equal(newList, File.ReadAllText(DlcList))
    End Sub

    <Fact>
    Public Sub UpdateDlcList_ShowsAFailedFetch()
        Start()
        UseServer()

        ' No eFootballDLCformat exists in Temp, so the server answers 404 and the list stays as it
        ' was.
        Dim box = Answer(DialogResult.OK)
        Main.BtnUpdateDlc.PerformClick()

        Assert.Equal("Update Failed", box.Caption)
        Assert.Contains("404", box.Message)
        Assert.Equal(TestList, File.ReadAllText(DlcList))
    End Sub
End Class
