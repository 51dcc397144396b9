''' <summary>
''' Fetches twelve rate values over HTTP when the form loads and, on a button click, turns an amount
''' and a number of months from two text boxes into estimated profits listed in a two-column
''' ListView. Load must finish first, because the click handler reads the Double fields that Load
''' fills. Any failure in either path shows a message box and ends the process with End. A second
''' button shows an about box.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' These hold the downloaded file text, implicitly converted to Double when assigned. Text that
    ''' is not numeric throws during Load, whose Catch shows a message and ends the program.
    ''' </summary>
    Dim 余额宝, 银行活期存款, 银行定期存款_3月, 银行定期存款_6月, 银行定期存款_1年, 银行定期存款_2年, 银行定期存款_3年, 银行定期存款_5年, 申万菱信收益宝A, 南方现金增利货币A, 博时现金收益货币, 广发货币A As Double
    ''' <summary>
    ''' Runs once before the form is shown. Each DownloadFile call is synchronous, so every file is
    ''' on disk by the time the ReadAllText block reads it. The files land in the executable's
    ''' folder and are fetched again on every start.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' IsAvailable only reports whether some network connection exists, so this is just an
        ' early exit; an unreachable server is handled by the Catch below.
        If My.Computer.Network.IsAvailable = False Then
            MsgBox("无法连接网络，请重试")
            End
        End If
        ListView1.Items.Clear()
        ListView1.Columns.Clear()
        ' Details view is needed for the two columns added here to appear. Column 0 holds the row
        ' label and column 1 the profit sub-item that Button1_Click fills in.
        With ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("项目", 210)
            .Columns.Add("利润", 100)
        End With
        Try
            ' The arguments after the destination path are an empty user name and password, no
            ' progress dialog, a 10000 ms connection timeout, and overwrite True so a copy left by
            ' a previous run is replaced instead of raising an error.
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yuebao.txt", My.Application.Info.DirectoryPath & "\yuebao.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_huoqi.txt", My.Application.Info.DirectoryPath & "\yh_huoqi.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_3.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_3.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_6.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_6.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_12.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_12.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_24.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_24.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_36.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_36.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/yh_dingqi_60.txt", My.Application.Info.DirectoryPath & "\yh_dingqi_60.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/jj_shenwanglin.txt", My.Application.Info.DirectoryPath & "\jj_shenwanglin.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/jj_nanfangxianjin.txt", My.Application.Info.DirectoryPath & "\jj_nanfangxianjin.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/jj_boshixianjin.txt", My.Application.Info.DirectoryPath & "\jj_boshixianjin.txt", "", "", False, 10000, True)
            My.Computer.Network.DownloadFile("http://www.evrato.example/data/huolibao/jj_guangfahuobi.txt", My.Application.Info.DirectoryPath & "\jj_guangfahuobi.txt", "", "", False, 10000, True)
            余额宝 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yuebao.txt")
            银行活期存款 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_huoqi.txt")
            银行定期存款_3月 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_3.txt")
            银行定期存款_6月 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_6.txt")
            银行定期存款_1年 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_12.txt")
            银行定期存款_2年 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_24.txt")
            银行定期存款_3年 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_36.txt")
            银行定期存款_5年 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\yh_dingqi_60.txt")
            申万菱信收益宝A = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\jj_shenwanglin.txt")
            南方现金增利货币A = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\jj_nanfangxianjin.txt")
            博时现金收益货币 = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\jj_boshixianjin.txt")
            广发货币A = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\jj_guangfahuobi.txt")
        Catch
            ' End quits here too when the rate server can't be reached, times out or sends no number.
            MsgBox("无法连接网络，请重试")
            End
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the result table from scratch on each click. Both text boxes are converted
    ''' implicitly from String to Double in every expression, so text like "abc" throws and lands in
    ''' the Catch.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If txt_shijian.Text = "" Or txt_zijin.Text = "" Then
                MsgBox("请输入必要信息！")
                Exit Sub
            End If
            ListView1.Items.Clear()
            ListView1.Items.Add(txt_shijian.Text & "个月的余额宝")
            ' Fund rows scale the rate per 10000 of capital. For example, capital 20000, 3 months
            ' and rate 1.2 give 20000 / 10000 * 3 * 1.2 * 30 = 216.
            ListView1.Items(0).SubItems.Add(txt_zijin.Text / 10000 * txt_shijian.Text * 余额宝 * 30)
            ListView1.Items.Add(txt_shijian.Text & "个月的申万菱信收益宝A")
            ListView1.Items(1).SubItems.Add(txt_zijin.Text / 10000 * txt_shijian.Text * 申万菱信收益宝A * 30)
            ListView1.Items.Add(txt_shijian.Text & "个月的南方现金增利货币A")
            ListView1.Items(2).SubItems.Add(txt_zijin.Text / 10000 * txt_shijian.Text * 南方现金增利货币A * 30)
            ListView1.Items.Add(txt_shijian.Text & "个月的博时现金收益货币")
            ListView1.Items(3).SubItems.Add(txt_zijin.Text / 10000 * txt_shijian.Text * 博时现金收益货币 * 30)
            ListView1.Items.Add(txt_shijian.Text & "个月的广发货币A")
            ListView1.Items(4).SubItems.Add(txt_zijin.Text / 10000 * txt_shijian.Text * 广发货币A * 30)
            ListView1.Items.Add(txt_shijian.Text & "个月的银行活期存款")
            ' The demand-deposit row pro-rates a yearly rate by months. For example, capital
            ' 10000, 6 months and rate 0.35 give 10000 * 6 * 0.35 / 12 = 1750.
            ListView1.Items(5).SubItems.Add(txt_zijin.Text * txt_shijian.Text * 银行活期存款 / 12)
            ' A String compared with an Integer is compared numerically. The thresholds rise (3,
            ' 6, 12, 24, 36, 60), so a row is added only if every earlier one was, which keeps the
            ' fixed indices 6 to 11 pointing at the item just added.
            If txt_shijian.Text >= 3 Then
                ListView1.Items.Add("按3个月的银行定期存款")
                ' Time-deposit rows ignore the entered months and use the term length itself. For
                ' example, capital 10000 and rate 1.1 give 10000 * 1.1 * 3 / 12 = 2750.
                ListView1.Items(6).SubItems.Add(txt_zijin.Text * 银行定期存款_3月 * 3 / 12)
            End If
            If txt_shijian.Text >= 6 Then
                ListView1.Items.Add("按6个月的银行定期存款")
                ListView1.Items(7).SubItems.Add(txt_zijin.Text * 银行定期存款_6月 * 6 / 12)
            End If
            If txt_shijian.Text >= 12 Then
                ListView1.Items.Add("按1年的银行定期存款")
                ListView1.Items(8).SubItems.Add(txt_zijin.Text * 银行定期存款_1年 * 12 / 12)
            End If
            If txt_shijian.Text >= 24 Then
                ListView1.Items.Add("按2年的银行定期存款")
                ListView1.Items(9).SubItems.Add(txt_zijin.Text * 银行定期存款_2年 * 24 / 12)
            End If
            If txt_shijian.Text >= 36 Then
                ListView1.Items.Add("按3年的银行定期存款")
                ListView1.Items(10).SubItems.Add(txt_zijin.Text * 银行定期存款_3年 * 36 / 12)
            End If
            If txt_shijian.Text >= 60 Then
                ListView1.Items.Add("按5年的银行定期存款")
                ListView1.Items(11).SubItems.Add(txt_zijin.Text * 银行定期存款_5年 * 60 / 12)
            End If
        Catch
            ' Also reached for non-numeric input, and End terminates the whole application, so no
            ' partly built table stays on screen.
            MsgBox("发生错误，请重启程序")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Shows a fixed about box with developer, version and site lines and only an OK button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("开发商：Evrato" & vbNewLine & "版本：1.0" & vbNewLine & "网址：www.evrato.example", MsgBoxStyle.OkOnly, "获利宝")
    End Sub
End Class
