' Runs Form1 as the program shows it: its Load downloads the rates from the rate server stand-in
' (stubs/), which .ci/run starts and http_proxy points at.
Public Class Form1Tests
    ''' <summary>
    ''' Show runs before the text boxes are filled, so whatever Load does has already happened by
    ''' the time the test sets its input.
    ''' </summary>
    Private Shared Function Typed(ByVal zijin As String, ByVal shijian As String) As huolibao.Form1
        Dim form As New huolibao.Form1()
        form.Show()
        form.txt_zijin.Text = zijin
        form.txt_shijian.Text = shijian
        Return form
    End Function

    Private Shared Function Profits(ByVal form As huolibao.Form1) As String()
        ' Takes the second column of each row, in list order and as text, so the asserts compare
        ' profits exactly as displayed.
        Return (From item As ListViewItem In form.ListView1.Items Select item.SubItems(1).Text).ToArray()
    End Function

    ' Clicks the button and closes the message box it opens; returns the box's caption.
    Private Shared Function MessageOf(ByVal button As Button) As String
        Dim caption As String = Nothing
        ' A Tick timer runs on this thread's message loop, which the open message box keeps
        ' pumping, so it fires while PerformClick is still blocked.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Any open form other than Form1 counts as the box; until one
                                   ' appears, the tick does nothing and tries again 200 ms later.
                                   Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) Not TypeOf open Is huolibao.Form1)
                                   If box IsNot Nothing Then caption = box.Text : box.Close() : timer.Stop()
                               End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        Return caption
    End Function

    <Fact>
    Public Sub Start_OpensForm1WithEveryRateLoaded()
        Dim listed As String() = Nothing
        ' The program runs on a thread of its own: once its message loop ends, that thread shows no more windows.
        Dim program As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 200}
                AddHandler timer.Tick, Sub()
                                           ' Stopping first keeps a later tick from repeating the
                                           ' work while this one is still running.
                                           timer.Stop()
                                           ' Single throws unless exactly one Form1 is open.
                                           Dim form As huolibao.Form1 = Application.OpenForms.OfType(Of huolibao.Form1)().Single()
                                           form.txt_zijin.Text = "10000"
                                           form.txt_shijian.Text = "60"
                                           form.Button1.PerformClick()
                                           listed = Profits(form)
                                           form.Close()
                                       End Sub
                timer.Start()
                huolibao.My.MyApplication.Main(New String() {})
            End Sub)
        program.Start()
        program.Join()
        ' Twelve rows for 60 months, against seven for 3 months and nine for 12 in the tests
        ' below.
        Assert.Equal({"2160", "1980", "2340", "1890", "2250", "175", "65", "140", "300", "750", "1275", "2375"}, listed)
    End Sub

    <Fact>
    Public Sub Start_WithoutRateServer_ShowsMessage()
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Dim shown As New Threading.ManualResetEvent(False)
        ' Nothing is expected to listen on port 1 of loopback, so the rate download through this
        ' proxy fails.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:1")
        ' The message stays open, as closing it would let End stop the test run; aborting its thread removes it.
        Dim program As New Threading.Thread(
            Sub()
                Dim timer As New Timer With {.Interval = 200}
                ' A second open form beside the one being shown is taken as the message.
                AddHandler timer.Tick, Sub() If Application.OpenForms.Count > 1 Then timer.Stop() : shown.Set()
                timer.Start()
                Call New huolibao.Form1().Show()
            End Sub) With {.IsBackground = True}
        program.Start()
        ' Waits at most 30 seconds; the proxy is restored before the assert, so a timeout leaves
        ' no changed default behind.
        Dim seen As Boolean = shown.WaitOne(30000)
        program.Abort()
        program.Join()
        Net.WebRequest.DefaultWebProxy = proxy
        Assert.True(seen)
    End Sub

    <Fact>
    Public Sub Calculation_ListsEachKindAndFixedTermsFromThreeMonths()
        Using form = Typed("10000", "3")
            form.Button1.PerformClick()
            Assert.Equal({"108", "99", "117", "94.5", "112.5", "8.75", "65"}, Profits(form))
            Assert.Equal("3个月的银行活期存款", form.ListView1.Items(5).Text)
            Assert.Equal("按3个月的银行定期存款", form.ListView1.Items(6).Text)
            ' Below three months the fixed-term row is dropped, leaving the other six.
            form.txt_shijian.Text = "2"
            form.Button1.PerformClick()
            Assert.Equal(6, form.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyField_ShowsMessageAndKeepsTheList()
        Using form = Typed("10000", "12")
            form.Button1.PerformClick()
            form.txt_zijin.Text = ""
            Assert.NotNull(MessageOf(form.Button1))
            ' The nine rows of the 12-month result stay after the click with an empty amount.
            Assert.Equal(9, form.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsMessage()
        Using form = Typed("", "")
            Assert.Equal("获利宝", MessageOf(form.Button2))
        End Using
    End Sub
End Class
