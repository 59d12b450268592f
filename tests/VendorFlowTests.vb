Imports System.IO
Imports System.IO.Compression
Imports System.Reflection

''' <summary>
''' The vendor's flow: frmInvoce00 opened as the start opens it, each step opened by its launcher button.
''' </summary>
Public Class VendorFlowTests
    ''' <summary>
    ''' Every row NewApplication inserts carries this 企業帳號, and the constructor deletes by it. So
    ''' each test's rows are gone before the next test starts, including the extra row added by hand
    ''' in the shared-tax-ID test.
    ''' </summary>
    Private Const Company As String = "vendor"
    ''' <summary>
    ''' This folder is shared with the stub services. StubFile reads their sms.log and opened.log
    ''' from it, and ServeAesKeyZip writes the download host's file under its files subfolder. Being
    ''' a Shared ReadOnly field, it is read once when the class is first used, so changing the
    ''' variable later in the run has no effect.
    ''' </summary>
    Private Shared ReadOnly StubData As String = Environment.GetEnvironmentVariable("STUB_DATA")

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this cleanup runs before every
    ''' test rather than once.
    ''' </summary>
    Public Sub New()
        ' With the company's rows cleared, grids list only what the current test inserted; the
        ' no-application test at the end depends on that.
        Db.Exec("delete from cardhome.dbo.EZ電子發票 where 企業帳號=?", Company)
        ' EINV_PATH is set back from the settings for every test. Paths are built as EINV_PATH &
        ' sn with no separator added, so the setting has to end with one for each application's
        ' folder to sit inside it.
        Fun_App.EINV_PATH = BRASANOR.My.MySettings.Default.EINV_PATH
    End Sub

    ''' <summary>
    ''' An application as the customer's flow leaves it; returns its tax ID, which also names its folder.
    ''' </summary>
    Private Shared Function NewApplication(Optional ByVal stage As String = "2", Optional ByVal mobile As String = "0912345678") As String
        ' This builds an eight-digit tax ID from the clock. Ticks \ 10 gives microseconds (integer
        ' division binds before Mod), Mod 10000000 keeps the low seven digits, and "0000000" pads
        ' them. Ticks 638400000001234567 gives 63840000000123456, then 123456, padded to
        ' "0123456", so sn is "50123456".
        Dim sn As String = "5" & (Date.Now.Ticks \ 10 Mod 10000000).ToString("0000000")
        ' The title is 廠商測試 plus the tax ID; the keyword search and the saved-button text check
        ' match on it. The summary is always 初步審理中 whatever the stage, so a refused or failed save
        ' leaves Row reading stage|初步審理中.
        Db.Exec("insert into cardhome.dbo.EZ電子發票 (申裝編號,企業帳號,發票抬頭,統一編號,行動電話,目前步驟,摘要) values (?,?,?,?,?,?,?)",
                "V-" & sn, Company, "廠商測試" & sn, sn, mobile, stage, "初步審理中")
        ' The application's file folder is removed first, so the file assertions see only what
        ' this test's uploads wrote, not a leftover from a run that drew the same number.
        If Directory.Exists(Fun_App.EINV_PATH & sn) Then Directory.Delete(Fun_App.EINV_PATH & sn, True)
        Return sn
    End Function

    Private Shared Function Row(ByVal sn As String, ByVal columns As String) As String
        ' Several columns are joined into one string with SQL's || operator. The columns "目前步驟,摘要"
        ' become "select 目前步驟||'|'||摘要 from ...", and a row at stage 5 reads "5|登錄大平台". A single
        ' column is selected unchanged.
        Return Db.Scalar("select " & columns.Replace(",", "||'|'||") & " from cardhome.dbo.EZ電子發票 where 統一編號=?", sn)
    End Function

    Private Shared Function StubFile(ByVal name As String) As String
        ' The log file is looked up by name in the stub data folder.
        Dim file As String = Path.Combine(StubData, name)
        ' A missing log reads as "". A test that expects a line then fails on Assert.Contains, and
        ' one that expects none passes; neither throws FileNotFoundException.
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    Private Shared Function GridTaxIds(ByVal grid As DataGridView) As String
        ' Column 2 of each step's grid holds the tax ID, as the tests compare it with
        ' NewApplication's result. The IDs come back in grid order joined by commas, and an empty
        ' grid gives "". A cell whose Value is Nothing would throw on ToString.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value.ToString))
    End Function

    ''' <summary>
    ''' Clicks row i of the grid, as a user does.
    ''' </summary>
    Private Shared Sub Pick(ByVal grid As DataGridView, ByVal i As Integer)
        ' Setting CurrentCell only moves the selection; it raises no CellClick.
        grid.CurrentCell = grid.Rows(i).Cells(0)
        ' OnCellClick is protected, so reflection calls it to raise CellClick for column 0 of row
        ' i, as a mouse click on the row does.
        grid.GetType().GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, i)})
    End Sub

    ''' <summary>
    ''' Queues: click the launcher button, run work in the step it opens, close the step.
    ''' </summary>
    Private Shared Sub InStep(Of T As Form)(ByVal drv As UiDriver, ByVal button As Func(Of frmInvoce00, Button), ByVal work As Action(Of T))
        ' Two steps are queued as a pair. The first runs when the launcher is the newest form and
        ' clicks its button, which opens form T. The second runs once T is newest, does the work
        ' and closes T, making the launcher newest again for the next pair. If the button opens
        ' another form, the T step never matches and the driver's time limit closes everything.
        drv.Run(Of frmInvoce00)(Sub(f) button(f).PerformClick())
        ' work runs inside the driver's UI-thread invoke. While work waits on a message box, the
        ' driver's thread records and closes it, so the Close after work comes only once work has
        ' returned.
        drv.Run(Of T)(Sub(s)
                          work(s)
                          s.Close()
                      End Sub)
    End Sub

    ''' <summary>
    ''' Opens the launcher as the start does; the queued steps play, then it closes.
    ''' </summary>
    Private Shared Sub Launch(ByVal drv As UiDriver)
        Dim msg As String = ""
        ' This close is queued after every pair InStep queued, and the driver's queue runs in
        ' order, so it ends the launcher once the steps have played. Without it the launcher stays
        ' open until the time limit closes all forms.
        drv.Run(Of frmInvoce00)(Sub(f) f.Close())
        ' The assertions after Launch read the driver's messages and the database straight away,
        ' so they rely on gHelp returning only once the launcher has closed. Only gHelp's Boolean
        ' is checked; msg is not read afterwards.
        Assert.True(New frmInvoce00().gHelp(Db.Connect(), "MSSQL", msg, Company))
    End Sub

    <Fact>
    Public Sub EachLauncherButtonOpensItsStep()
        Dim opened As New List(Of String)
        ' Each step adds its own form's type name, so the list keeps the order in which the steps
        ' actually ran.
        Dim note As Action(Of Form) = Sub(s) opened.Add(s.GetType().Name)
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1, note)
            InStep(Of frmInvoce4)(drv, Function(f) f.ButtonINV5, note)
            InStep(Of frmInvoce5)(drv, Function(f) f.Button5, note)
            InStep(Of frmInvoce6)(drv, Function(f) f.Button7, note)
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8, note)
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9, note)
            InStep(Of frmInvoceB)(drv, Function(f) f.ButtonINV7, note)
            ' Seven launcher buttons are clicked one after another within a single launch of the
            ' launcher.
            Launch(drv)
        End Using
        ' A stalled pair leaves the later names out, so a wrong form shows up here as a shorter
        ' list rather than as an exception.
        Assert.Equal({"frmInvoce32", "frmInvoce4", "frmInvoce5", "frmInvoce6", "frmInvoce7", "frmInvoce8", "frmInvoceB"}, opened)
    End Sub

    <Fact>
    Public Sub TurnkeyStepSendsItsSmsAndSavesTheFiveFields()
        ' A fresh application at stage 2 with mobile 0912345678, which the SMS lines below must
        ' start with.
        Dim sn As String = NewApplication()
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       ' Typing the tax ID and clicking Button2 loads that
                                       ' application; every button after this acts on the one
                                       ' loaded.
                                       s.TextBoxKEY.Text = sn
                                       s.Button2.PerformClick()
                                       ' The two sends each report 傳送成功。 and each leave one line
                                       ' in sms.log; then the five fields are typed and Button1
                                       ' saves them with 更新成功。. drv.Said keeps the three texts in
                                       ' that order.
                                       s.Button4.PerformClick()
                                       s.Button3.PerformClick()
                                       s.TextBox1.Text = "u1" : s.TextBox2.Text = "p1" : s.TextBox3.Text = "u2"
                                       s.TextBox4.Text = "p2" : s.TextBox5.Text = "R01"
                                       s.Button1.PerformClick()
                                   End Sub)
            Launch(drv)
            Assert.Equal("傳送成功。" & vbLf & "傳送成功。" & vbLf & "更新成功。", drv.Said)
        End Using
        ' An sms.log line is the mobile, a tab, then the text. Contains is used because the log
        ' also holds other lines.
        Assert.Contains("0912345678" & vbTab & "EzTooL電子發票:【廠商測試" & sn & "】請至EzTooL系統【主畫面】【設定】最下方【電子發票申請進度】執行步驟 3.申請工商憑證(數位)", StubFile("sms.log"))
        Assert.Contains("【廠商測試" & sn & "】請至EzTooL【主畫面】【設定】最下方【電子發票申請進度】執行步驟 5. 註冊、登錄 財政部平台", StubFile("sms.log"))
        ' The saved row holds the five typed values, and the stage moves from 2 to 4.5 with its
        ' new summary; Row joins the seven columns with |.
        Assert.Equal("u1|p1|u2|p2|R01|4.5|Turnkey帳號核定", Row(sn, "使用者登入帳號,使用者登入密碼,傳送帳號,傳送密碼,傳送繞送代碼,目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub TestPlatformStepMovesToStage5()
        ' Stage 4.5 is where Button1 on this step moves the application on to 5.
        Dim sn As String = NewApplication("4.5")
        Using drv As New UiDriver
            InStep(Of frmInvoce4)(drv, Function(f) f.ButtonINV5,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button2.PerformClick()
                                      s.Button1.PerformClick()
                                  End Sub)
            Launch(drv)
            Assert.Equal("更新成功。", drv.Said)
        End Using
        ' A single 更新成功。 above means one save, and the row now reads stage 5 with its summary.
        Assert.Equal("5|登錄大平台", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub TestNumbersStepStoresTheCsvAndMovesTo52()
        Dim sn As String = NewApplication("5")
        ' The one-line file is written outside the application folder, so the stored copy can be
        ' compared against it.
        Dim csv As String = Path.Combine(Path.GetTempPath(), "vendor-numbers.csv")
        File.WriteAllText(csv, "AB,12345600,12345649" & vbCrLf)
        Using drv As New UiDriver
            InStep(Of frmInvoce5)(drv, Function(f) f.Button5,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button2.PerformClick()
                                      ' The path goes straight into lblFile in place of picking it
                                      ' with a dialog, and Button1 then uploads it.
                                      s.lblFile.Text = csv
                                      s.Button1.PerformClick()
                                  End Sub)
            Launch(drv)
        End Using
        ' The upload is stored as sn.csv in the application's folder under EINV_PATH with the same
        ' text, and the stage moves from 5 to 5.2.
        Assert.Equal(File.ReadAllText(csv), File.ReadAllText(Fun_App.EINV_PATH & sn & "/" & sn & ".csv"))
        Assert.Equal("5.2|測試字軌取號", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub EzToolStepRecordsKeyAndRegistrationAndUnpacksTheDownloadedTool()
        Dim sn As String = NewApplication("5.2")
        ' Apppath is shared static state, so its value is kept here and restored in the Finally
        ' whatever the step does.
        Dim program As String = Fun_Days.Apppath
        ' The program's folder with its EINV folder, as installed.
        Fun_Days.Apppath = Path.Combine(Path.GetTempPath(), "vendor-program")
        ' Deleting first means a genKey.bat found later can only come from this run's download.
        If Directory.Exists(Fun_Days.Apppath) Then Directory.Delete(Fun_Days.Apppath, True)
        Directory.CreateDirectory(Path.Combine(Fun_Days.Apppath, "EINV"))
        ' This puts a 9908427-byte zip on the stub download host for the step to fetch.
        ServeAesKeyZip(9908427)
        Dim afterKey As String = ""
        Try
            ' Under Mono the 1 KB progress loop takes minutes for the 9.9 MB tool.
            Using drv As New UiDriver(400)
                InStep(Of frmInvoce6)(drv, Function(f) f.Button7,
                                      Sub(s)
                                          s.TextBox1.Text = sn
                                          s.Button4.PerformClick()
                                          s.txtTit.Text = "0A1B2C3D4E5F"
                                          s.Button3.PerformClick()
                                          ' Read after Button3 and before Button2 and Button1, so
                                          ' it shows the state Button3 alone leaves: the typed key
                                          ' stored and stage 5.3.
                                          afterKey = Row(sn, "目前步驟,摘要,AESKEY")
                                          s.Button2.PerformClick()
                                          s.Button1.PerformClick()
                                      End Sub)
                Launch(drv)
                ' The two 更新成功。 texts come from the two saves; nothing else the step does shows a
                ' message box.
                Assert.Equal("更新成功。" & vbLf & "更新成功。", drv.Said)
            End Using
            Assert.Equal("5.3|取得AESKey|0A1B2C3D4E5F", afterKey)
            ' The first line of the unpacked genKey.bat is the text ServeAesKeyZip wrote, which
            ' shows the archive was extracted under EINV with its AESKEY folder.
            Assert.Equal("@echo off", File.ReadAllLines(Path.Combine(Fun_Days.Apppath, "EINV", "AESKEY", "genKey.bat"))(0))
            ' Mono hands the arguments to the explorer stand-in through shell quoting, which drops the backslashes.
            Assert.EndsWith("explorer.exe /select, " & (Fun_Days.Apppath & "\EINV\AESKEY\genKey.bat").Replace("\", "") & vbLf, StubFile("opened.log"))
            Assert.Equal("5.4|註冊EzTooL電子發票平台", Row(sn, "目前步驟,摘要"))
        Finally
            Fun_Days.Apppath = program
        End Try
    End Sub

    ''' <summary>
    ''' The vendor's AES key tool on its download host: AESKEY\genKey.bat and the tool's bulk, with the
    ''' zip comment filling it to the given size.
    ''' </summary>
    Private Shared Sub ServeAesKeyZip(ByVal size As Integer)
        ' The file goes under files, then the host name, then the file name in the stub data
        ' folder, where the stub host looks for it.
        Dim file As String = Path.Combine(StubData, "files", "www.vendor-download.example", "AESKEY.zip")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using ms As New MemoryStream()
            ' leaveOpen True keeps ms usable after the archive is disposed. Disposing is what
            ' writes the central directory, so ToArray has to come after this Using ends.
            Using zip As New ZipArchive(ms, ZipArchiveMode.Create, True)
                Using w As New StreamWriter(zip.CreateEntry("AESKEY\genKey.bat").Open())
                    w.Write("@echo off" & vbCrLf & "java -jar genKey.jar" & vbCrLf)
                End Using
                ' VB array bounds are inclusive, so bulk has size - 39999 bytes. The 40000 left
                ' over covers the headers, genKey.bat and the central directory, and the comment
                ' fills the rest.
                Dim bulk(size - 40000) As Byte
                ' The fixed seed gives the same bytes each run, and they are stored as they are
                ' with NoCompression, so the archive's length before the comment does not vary
                ' between runs.
                Call New Random(5).NextBytes(bulk)
                Using s As Stream = zip.CreateEntry("AESKEY\genKey.jar", CompressionLevel.NoCompression).Open()
                    s.Write(bulk, 0, bulk.Length)
                End Using
            End Using
            Dim bytes As Byte() = ms.ToArray()
            ' The zip end record closes with a two-byte little-endian comment length, which is
            ' zero here as ZipArchive writes it. Setting it to comment and appending that many
            ' zero bytes makes the file exactly size bytes. Comment 38427 is 0x961B, so the bytes
            ' are 0x1B then 0x96. CByte would throw OverflowException if comment reached 65536.
            Dim comment As Integer = size - bytes.Length
            bytes(bytes.Length - 2) = CByte(comment And &HFF)
            bytes(bytes.Length - 1) = CByte(comment >> 8)
            ' New Byte(comment - 1) holds comment zero bytes. An archive of 9870000 bytes gets
            ' 38427 of them, giving 9908427.
            IO.File.WriteAllBytes(file, bytes.Concat(New Byte(comment - 1) {}).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SampleStepSavesTheSampleAndStoresTheDecodedImage()
        Dim sn As String = NewApplication("5.4")
        Dim png As String = Path.Combine(Path.GetTempPath(), "vendor-decoded.png")
        ' The chosen image is a short fixed byte array, and the stored copy is compared with it
        ' byte for byte.
        File.WriteAllBytes(png, {137, 80, 78, 71, 13, 10, 26, 10})
        Dim afterSample As String = ""
        Using drv As New UiDriver
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      s.txtTit.Text = "**AB12345678:1140101"
                                      s.Button3.PerformClick()
                                      ' Read after Button3 saved the sample text and before
                                      ' Button1's upload: stage 5.5, with the typed text in 發票樣章.
                                      afterSample = Row(sn, "目前步驟,摘要,發票樣章")
                                      s.lblFile.Text = png
                                      s.Button1.PerformClick()
                                  End Sub)
            Launch(drv)
            Assert.Equal("更新成功。" & vbLf & "更新成功。", drv.Said)
        End Using
        Assert.Equal("5.5|列印發票樣章|**AB12345678:1140101", afterSample)
        ' The upload is stored as sn & "decode.png" in the application's folder and moves the
        ' stage on to 5.6.
        Assert.Equal(File.ReadAllBytes(png), File.ReadAllBytes(Fun_App.EINV_PATH & sn & "/" & sn & "decode.png"))
        Assert.Equal("5.6|解密發票樣章", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub InvoiceTestStepStoresTheReportAndItsSmsMovesTo58()
        ' This mobile differs from NewApplication's default, so the SMS line below shows Button2
        ' sends to this application's stored number.
        Dim sn As String = NewApplication("5.6", "0987654321")
        Dim docx As String = Path.Combine(Path.GetTempPath(), "vendor-Turnkey.docx")
        File.WriteAllText(docx, "self-check report")
        Dim afterReport As String = ""
        Using drv As New UiDriver
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      s.lblFile.Text = docx
                                      s.Button1.PerformClick()
                                      ' Captured between the upload and the send: Button1 stores
                                      ' the report and moves the stage to 5.7, then Button2 sends
                                      ' and moves it to 5.8.
                                      afterReport = Row(sn, "目前步驟,摘要")
                                      s.Button2.PerformClick()
                                  End Sub)
            Launch(drv)
            Assert.Equal("更新成功。" & vbLf & "傳送成功。", drv.Said)
        End Using
        Assert.Equal("5.7|發票列印自我檢測", afterReport)
        Assert.Equal("self-check report", File.ReadAllText(Fun_App.EINV_PATH & sn & "/" & sn & "Turnkey.docx"))
        Assert.Contains("0987654321" & vbTab & "EzTooL電子發票:【廠商測試" & sn & "】請至EzTooL系統【主畫面】【設定】最下方【電子發票申請進度】執行步驟 6.申請正式字軌", StubFile("sms.log"))
        Assert.Equal("5.8|請用戶將文件列印送件", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub FormalPlatformStepMovesTo7WhichTheStageFilterFinds()
        Dim sn As String = NewApplication("6")
        Dim found As String = ""
        Using drv As New UiDriver
            ' The frmInvoceB step's Button1 saves the stage 6 application to stage 7.
            InStep(Of frmInvoceB)(drv, Function(f) f.ButtonINV7, Sub(s) s.Button1.PerformClick())
            ' Queued after the save within the same launch, this step filters its grid by stage 7
            ' through ComboINV and Button2, so it sees the saved stage.
            InStep(Of frmInvoce5)(drv, Function(f) f.Button5,
                                  Sub(s)
                                      s.ComboINV.SelectedValue = "7"
                                      s.Button2.PerformClick()
                                      found = GridTaxIds(s.DataGridView1)
                                  End Sub)
            Launch(drv)
            Assert.Equal("更新成功。", drv.Said)
        End Using
        Assert.Equal("7|登錄正式大平台", Row(sn, "目前步驟,摘要"))
        ' Contains is used rather than Equal, so other rows the stage filter lists do not fail the
        ' test.
        Assert.Contains(sn, found.Split(","c))
    End Sub

    <Fact>
    Public Sub AfterASaveTheStepStaysOnTheSavedApplication()
        ' Three applications at stage 6; only rows 0 and 1 are saved, so the grid holds more rows
        ' than the ones saved.
        NewApplication("6") : NewApplication("6") : NewApplication("6")
        Dim saved As New List(Of String), shown As New List(Of String)
        Using drv As New UiDriver
            InStep(Of frmInvoceB)(drv, Function(f) f.ButtonINV7,
                                  Sub(s)
                                      For Each i In {0, 1}
                                          ' The row is selected through CurrentCell alone, without
                                          ' Pick's CellClick; its tax ID in column 2 is taken
                                          ' before Button1 saves it.
                                          s.DataGridView1.CurrentCell = s.DataGridView1.Rows(i).Cells(0)
                                          saved.Add(s.DataGridView1.Rows(i).Cells(2).Value.ToString)
                                          s.Button1.PerformClick()
                                          ' The expected text is the same tax ID, then 廠商測試 with
                                          ' the tax ID, then 登錄完成. So after each save, the current
                                          ' row and Button1's text must both still name the saved
                                          ' application.
                                          shown.Add(s.DataGridView1.CurrentRow.Cells(2).Value.ToString & " " & s.Button1.Text)
                                      Next
                                  End Sub)
            Launch(drv)
        End Using
        Assert.Equal(saved.Select(Function(sn) sn & " 廠商測試" & sn & " 登錄完成"), shown)
    End Sub

    <Fact>
    Public Sub EmptyTurnkeyFieldIsRefused()
        ' Stage 4, with TextBox5 left empty below while the other four fields are filled.
        Dim sn As String = NewApplication("4")
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = sn
                                       s.Button2.PerformClick()
                                       s.TextBox1.Text = "u1" : s.TextBox2.Text = "p1" : s.TextBox3.Text = "u2" : s.TextBox4.Text = "p2"
                                       s.Button1.PerformClick()
                                   End Sub)
            Launch(drv)
            Assert.Equal("請輸入資料。", drv.Said)
        End Using
        ' One refusal message, an empty login column and stage 4 with its first summary show that
        ' nothing was written.
        Assert.Equal("", Row(sn, "使用者登入帳號"))
        Assert.Equal("4|初步審理中", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub InvalidMobileIsReportedAndLeavesTheStage()
        ' A mobile with a dash; the send reports 傳送失敗。 and the stage does not move.
        Dim sn As String = NewApplication("2", "0912-34567")
        Dim sent As Boolean = True
        Dim answer As String = ""
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = sn
                                       s.Button2.PerformClick()
                                       s.Button4.PerformClick()
                                       Dim msg As String = "", id As String = "", status As String = ""
                                       ' sendsm is called directly with a request built from the
                                       ' mobile the step shows. Its status and message are read
                                       ' back through the arguments it fills in.
                                       sent = s.sendsm("http://smexpress.mitake.com.tw:9600/SmSendGet.asp?encoding=UTF8&username=u&password=p&dstaddr=" & s.TextBoxCELL.Text & "&smbody=x", msg, id, status)
                                       answer = status & " " & msg
                                   End Sub)
            Launch(drv)
            Assert.Equal("傳送失敗。", drv.Said)
        End Using
        Assert.False(sent)
        ' The stub answers status v with its invalid-number message, and sendsm returns False for
        ' it.
        Assert.Equal("v 無效的手機號碼。", answer)
        ' No sms.log line holds the dashed number, so no message went out.
        Assert.DoesNotContain("0912-34567", StubFile("sms.log"))
        Assert.Equal("2|初步審理中", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub KeywordAndStageFiltersNarrowTheGrid()
        ' Two applications at different stages, so each filter has another row it must drop.
        Dim a As String = NewApplication("2")
        Dim b As String = NewApplication("4.5")
        Dim byKeyword As String = "", byStage As String = ""
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = a
                                       s.Button2.PerformClick()
                                       byKeyword = GridTaxIds(s.DataGridView1)
                                       ' The title prefix alone would match both a and b. With
                                       ' stage 4.5 chosen as well, only b remains, so the keyword
                                       ' and stage filters apply together.
                                       s.TextBoxKEY.Text = "廠商測試"
                                       s.ComboINV.SelectedValue = "4.5"
                                       s.Button2.PerformClick()
                                       byStage = GridTaxIds(s.DataGridView1)
                                   End Sub)
            Launch(drv)
        End Using
        Assert.Equal(a, byKeyword)
        Assert.Equal(b, byStage)
    End Sub

    <Fact>
    Public Sub EachStepShowsTheChosenOfTwoApplicationsSharingATaxId()
        ' The first row gets first, AAAA and **first, and the second row below gets its own
        ' values, so each step's panel shows something that differs between the two.
        Dim sn As String = NewApplication("4")
        Db.Exec("update cardhome.dbo.EZ電子發票 set 使用者登入帳號='first',AESKEY='AAAA',發票樣章='**first' where 統一編號=?", sn)
        Db.Exec("insert into cardhome.dbo.EZ電子發票 (申裝編號,企業帳號,發票抬頭,統一編號,行動電話,目前步驟,使用者登入帳號,AESKEY,發票樣章) values (?,?,?,?,?,?,?,?,?)",
                "V-" & sn & "b", Company, "廠商分店" & sn, sn, "0922222222", "4", "second", "BBBB", "**second")
        Dim shown As New List(Of String)
        ' Clicks rows 0 and 1 in turn with Pick and records what the step shows after each click.
        Dim both = Sub(grid As DataGridView, panel As Func(Of String))
                       For i As Integer = 0 To 1
                           Pick(grid, i)
                           shown.Add(panel())
                       Next
                   End Sub
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = sn
                                       s.Button2.PerformClick()
                                       both(s.DataGridView1, Function() s.TextBox1.Text & " " & s.TextBoxCELL.Text)
                                   End Sub)
            InStep(Of frmInvoce6)(drv, Function(f) f.Button7,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      both(s.DataGridView1, Function() s.txtTit.Text)
                                  End Sub)
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      both(s.DataGridView1, Function() s.txtTit.Text)
                                  End Sub)
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      both(s.DataGridView1, Function() s.TextBoxCELL.Text)
                                  End Sub)
            Launch(drv)
        End Using
        ' Each step contributes the first row then the second, which relies on its grid listing
        ' the row inserted first ahead of the other. frmInvoce32 shows login account and mobile,
        ' frmInvoce6 the key, frmInvoce7 the sample text, and frmInvoce8 the mobile.
        Assert.Equal({"first 0912345678", "second 0922222222", "AAAA", "BBBB", "**first", "**second", "0912345678", "0922222222"}, shown)
    End Sub

    <Fact>
    Public Sub ASaveThatFailsIsReportedAndLeavesTheStage()
        Dim sn As String = NewApplication("4")
        Dim chosen As String = Path.Combine(Path.GetTempPath(), "vendor-chosen.png")
        ' A chosen file lets the upload saves get past the no-file message seen in the last test
        ' and reach their database write.
        File.WriteAllBytes(chosen, {137, 80, 78, 71, 13, 10, 26, 10})
        ' Each save runs while the database connection is lost.
        Dim lost = Sub(save As Action)
                       ' Closing the shared connection makes the save's database call fail.
                       ' Finally reopens it even when the save throws, so later searches and steps
                       ' find a working connection.
                       Fun_Days.AdoConn1.Cn.Close()
                       Try
                           save()
                       Finally
                           Fun_Days.AdoConn1.Cn.Open()
                       End Try
                   End Sub
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = sn
                                       s.Button2.PerformClick()
                                       s.TextBox1.Text = "u1" : s.TextBox2.Text = "p1" : s.TextBox3.Text = "u2"
                                       s.TextBox4.Text = "p2" : s.TextBox5.Text = "R01"
                                       ' Ten saves run with the connection lost: two here, one in
                                       ' frmInvoce5, two each in frmInvoce6, frmInvoce7 and
                                       ' frmInvoce8, and one in frmInvoceB, which is the count
                                       ' checked below.
                                       lost(AddressOf s.Button1.PerformClick)
                                       lost(AddressOf s.Button4.PerformClick)
                                   End Sub)
            InStep(Of frmInvoce5)(drv, Function(f) f.Button5,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button2.PerformClick()
                                      lost(AddressOf s.Button1.PerformClick)
                                  End Sub)
            InStep(Of frmInvoce6)(drv, Function(f) f.Button7,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      s.txtTit.Text = "0A1B2C3D4E5F"
                                      lost(AddressOf s.Button3.PerformClick)
                                      lost(AddressOf s.Button1.PerformClick)
                                  End Sub)
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      lost(AddressOf s.Button3.PerformClick)
                                      s.lblFile.Text = chosen
                                      lost(AddressOf s.Button1.PerformClick)
                                  End Sub)
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9,
                                  Sub(s)
                                      s.TextBox1.Text = sn
                                      s.Button4.PerformClick()
                                      s.lblFile.Text = chosen
                                      lost(AddressOf s.Button1.PerformClick)
                                      lost(AddressOf s.Button2.PerformClick)
                                  End Sub)
            InStep(Of frmInvoceB)(drv, Function(f) f.ButtonINV7, Sub(s) lost(AddressOf s.Button1.PerformClick))
            Launch(drv)
            ' Messages is compared directly, ten times the same connection error text, so every
            ' save reported the failure and none reported success.
            Assert.Equal(Enumerable.Repeat("ExecuteNonQuery: Connection property has not been initialized or the connection is not open.", 10), drv.Messages)
        End Using
        ' After ten failed saves, the row is still at stage 4 with its first summary.
        Assert.Equal("4|初步審理中", Row(sn, "目前步驟,摘要"))
    End Sub

    <Fact>
    Public Sub WithNoApplicationFoundTheStepButtonsDoNothing()
        Dim chosen As String = Path.Combine(Path.GetTempPath(), "vendor-chosen.png")
        File.WriteAllBytes(chosen, {137, 80, 78, 71, 13, 10, 26, 10})
        Dim failed As New List(Of String)
        ' Each click is wrapped so that an exception is recorded and the rest still run; the list
        ' must end up empty.
        Dim press = Sub(click As Action)
                        Try
                            click()
                        Catch ex As Exception
                            failed.Add(ex.ToString())
                        End Try
                    End Sub
        ' A keyword that matches no inserted application, so each step has nothing loaded when its
        ' buttons are pressed.
        Const Nobody As String = "no such application"
        Using drv As New UiDriver
            InStep(Of frmInvoce32)(drv, Function(f) f.Button1,
                                   Sub(s)
                                       s.TextBoxKEY.Text = Nobody
                                       s.Button2.PerformClick()
                                       s.TextBox1.Text = "u1" : s.TextBox2.Text = "p1" : s.TextBox3.Text = "u2"
                                       s.TextBox4.Text = "p2" : s.TextBox5.Text = "R01"
                                       press(AddressOf s.Button1.PerformClick)
                                       press(AddressOf s.Button3.PerformClick)
                                       press(AddressOf s.Button4.PerformClick)
                                   End Sub)
            InStep(Of frmInvoce6)(drv, Function(f) f.Button7,
                                  Sub(s)
                                      s.TextBox1.Text = Nobody
                                      s.Button4.PerformClick()
                                      s.txtTit.Text = "0A1B2C3D4E5F"
                                      press(AddressOf s.Button1.PerformClick)
                                      press(AddressOf s.Button3.PerformClick)
                                  End Sub)
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8,
                                  Sub(s)
                                      s.TextBox1.Text = Nobody
                                      s.Button4.PerformClick()
                                      s.lblFile.Text = chosen
                                      press(AddressOf s.Button1.PerformClick)
                                      press(AddressOf s.Button3.PerformClick)
                                  End Sub)
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9,
                                  Sub(s)
                                      s.TextBox1.Text = Nobody
                                      s.Button4.PerformClick()
                                      s.lblFile.Text = chosen
                                      press(AddressOf s.Button1.PerformClick)
                                      press(AddressOf s.Button2.PerformClick)
                                      ' OnLinkClicked is protected, so reflection calls it with
                                      ' the first link to raise LinkClicked as a click would.
                                      press(Sub() s.LinkOterPay.GetType().GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(s.LinkOterPay, {New LinkLabelLinkClickedEventArgs(s.LinkOterPay.Links(0))}))
                                  End Sub)
            ' The company has no applications at all.
            InStep(Of frmInvoceB)(drv, Function(f) f.ButtonINV7, Sub(s) press(AddressOf s.Button1.PerformClick))
            Launch(drv)
            ' No message box at all: with nothing loaded, each button ends without reporting
            ' anything.
            Assert.Equal("", drv.Said)
        End Using
        ' And no button threw.
        Assert.Empty(failed)
    End Sub

    <Fact>
    Public Sub AnUploadWithNoFileChosenKeepsTheStoredFileAndTheStage()
        ' Two applications, each getting a stored file in the folder Fun_App.E_PATH gives for it,
        ' which the uploads below would replace.
        Dim decoded As String = NewApplication("5.5")
        Dim report As String = NewApplication("5.6")
        File.WriteAllText(Fun_App.E_PATH(decoded) & "/" & decoded & "decode.png", "stored image")
        File.WriteAllText(Fun_App.E_PATH(report) & "/" & report & "Turnkey.docx", "stored report")
        Using drv As New UiDriver
            InStep(Of frmInvoce7)(drv, Function(f) f.Button8,
                                  Sub(s)
                                      s.TextBox1.Text = decoded
                                      s.Button4.PerformClick()
                                      ' Clearing lblFile leaves no file chosen, and Button1
                                      ' refuses with 請先選取檔案!!.
                                      s.lblFile.Text = ""
                                      s.Button1.PerformClick()
                                  End Sub)
            InStep(Of frmInvoce8)(drv, Function(f) f.Button9,
                                  Sub(s)
                                      s.TextBox1.Text = report
                                      s.Button4.PerformClick()
                                      s.lblFile.Text = ""
                                      s.Button1.PerformClick()
                                  End Sub)
            Launch(drv)
            Assert.Equal("請先選取檔案!!" & vbLf & "請先選取檔案!!", drv.Said)
        End Using
        Assert.Equal("stored image", File.ReadAllText(Fun_App.E_PATH(decoded) & "/" & decoded & "decode.png"))
        Assert.Equal("stored report", File.ReadAllText(Fun_App.E_PATH(report) & "/" & report & "Turnkey.docx"))
        ' Both stages stay where NewApplication put them: 5.5 and 5.6.
        Assert.Equal("5.5|5.6", Row(decoded, "目前步驟") & "|" & Row(report, "目前步驟"))
    End Sub
End Class
