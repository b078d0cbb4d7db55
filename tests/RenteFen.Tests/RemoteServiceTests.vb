''' <summary>The remote-service path as the program uses it: CUtilRemote posts, the stand-in (stubs/RemoteService) answers.</summary>
Public Class RemoteServiceTests
    ''' <summary>
    ''' Started once, when the class is first used, so every test here talks to the same service.
    ''' </summary>
    Private Shared ReadOnly v_url As String = startService()

    Private Shared Function startService() As String
        ' a free port and an in-memory db: runs side by side must not share (and recreate) one db file
        Dim l_free As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l_free.Start()
        ' Port 0 lets the system choose a free port. The listener is stopped so the service can
        ' bind that port.
        Dim l_port As Integer = CType(l_free.LocalEndpoint, System.Net.IPEndPoint).Port
        l_free.Stop()
        ' The service runs on a background thread so it does not keep the test process alive.
        Dim l_th As New System.Threading.Thread(Sub() RemoteService.Program.Main({l_port.ToString, ":memory:"}))
        l_th.IsBackground = True
        l_th.Start()
        ' Polls up to 50 times, 200 ms apart (about 10 s), until a TCP connection succeeds.
        For l_i As Integer = 1 To 50
            Try
                Using l_c As New System.Net.Sockets.TcpClient("127.0.0.1", l_port)
                End Using
                Exit For
            Catch ex As Exception
                System.Threading.Thread.Sleep(200)
            End Try
        Next
        Return "http://127.0.0.1:" & l_port & "/MMTanghihRplS.aspx"
    End Function

    Private Function remote() As RenteFen.CUtilRemote
        Dim l_c As New RenteFen.CUtilRemote
        ' Each test gets a fresh client aimed at this service.
        l_c.gv_URL = v_url
        Return l_c
    End Function

    <Fact>
    Public Sub SelectReturnsRowsDecoded()
        Dim l_dt As DataTable = remote().getDTRemote("select usrname,lname from NORVEVIAUser where id in (1,2) order by id", "RemoteServiceTests")
        Assert.Equal(2, l_dt.Rows.Count)
        ' Because of order by id, row 1 is the user with id 2.
        Assert.Equal("user1", l_dt.Rows(1)("usrname"))
        Assert.Equal("کارشناس", l_dt.Rows(1)("lname"))
    End Sub

    <Fact>
    Public Sub NoRowsGivesEmptyTable()
        Dim l_dt As DataTable = remote().getDTRemote("select usrname from NORVEVIAUser where id=-1", "RemoteServiceTests")
        Assert.Equal(0, l_dt.Rows.Count)
        ' Even with no rows, the column must still be present.
        Assert.True(l_dt.Columns.Contains("usrname"))
    End Sub

    <Fact>
    Public Sub ServiceErrorIsThrown()
        Dim l_ex As Exception = Assert.ThrowsAny(Of Exception)(Function() remote().getDTRemote("select * from nosuch", "RemoteServiceTests"))
        Assert.Contains("خطا در اجرا", l_ex.Message)
    End Sub
End Class
