''' <summary>
''' Runs the tests in name order, so that the first sees the form as it starts.
''' </summary>
Public Class ByName
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of T As ITestCase)(ByVal testCases As IEnumerable(Of T)) As IEnumerable(Of T) _
        Implements ITestCaseOrderer.OrderTestCases
        ' Sorting by method name puts every Job test before every Rule test, and the two-digit Job
        ' numbers keep Job10 to Job12 after Job09; a tenth Rule test would need the same padding
        ' to stay last.
        Return testCases.OrderBy(Function(c) c.TestMethod.Method.Name)
    End Function
End Class

''' <summary>
''' Drives one Form1 through its jobs against the SDK stand-in, with a device folder of two
''' scanners: Desk, with three sheets (the second blank) and a flatbed, and Feeder, with one sheet.
''' The form is never closed, since its FormClosing ends the process.
''' </summary>
<TestCaseOrderer("Tests.ByName", "Tests")>
Public Class FormTests

    ''' <summary>
    ''' Every device folder and output folder is made under this random folder, so one run does not
    ''' see another run's files.
    ''' </summary>
    Private Shared ReadOnly s_root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' This field must stay below s_root, because Start reads s_root and shared fields are set in
    ''' order. xUnit makes a new FormTests for each test, but this form lives once per run. Each
    ''' test therefore starts from the state the test before it left, which is why the order of
    ''' tests matters.
    ''' </summary>
    Private Shared ReadOnly s_form As TestVB.Form1 = Start()
    ''' <summary>
    ''' This is the output folder of this instance's last Open. Scan lists it, so each test must
    ''' call Open before Scan.
    ''' </summary>
    Private m_out As String

    Private Shared Function Start() As TestVB.Form1
        ' The scanner names are these folder names, so btnSelectScanner lists Desk and then
        ' Feeder.
        Dim devices As String = Path.Combine(s_root, "devices")
        Dim form As New TestVB.Form1()

        Directory.CreateDirectory(Path.Combine(devices, "Desk", "Flatbed"))
        Directory.CreateDirectory(Path.Combine(devices, "Feeder"))
        ' At 96 dpi read and 200 dpi scanned, widths 96, 120 and 144 become 200, 250 and 300
        ' pixels, and 144 high becomes 300. The preview's width therefore tells which Desk sheet
        ' was scanned last. Sheet b's square has side 0, so b is all white.
        Sheet(Path.Combine(devices, "Desk", "a.png"), 96, 20)
        Sheet(Path.Combine(devices, "Desk", "b.png"), 120, 0)
        Sheet(Path.Combine(devices, "Desk", "c.png"), 144, 100)
        Sheet(Path.Combine(devices, "Desk", "Flatbed", "glass.png"), 192, 50)
        Sheet(Path.Combine(devices, "Feeder", "a.png"), 96, 20)
        ' The variable is set before the form is shown, so the stub's Init finds the device folder
        ' whenever the form calls it.
        Environment.SetEnvironmentVariable("KODAKSCANSDK_DEVICES", devices)
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' A white sheet, 144 pixels high at the 96 dpi that it is read at, with a red square of the
    ''' given side. Scanned at 200 dpi, 96 pixels become 200.
    ''' </summary>
    Private Shared Sub Sheet(ByVal file As String, ByVal width As Integer, ByVal side As Integer)
        Using page As New Bitmap(width, 144)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                ' A side of 0 fills nothing. Pure red has gray (255*299)\1000 = 76 in the stub,
                ' under its white limit of 200, so the square counts as content.
                g.FillRectangle(Brushes.Red, 10, 10, side, side)
            End Using
            page.Save(file, Imaging.ImageFormat.Png)
        End Using
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal name As String) As T
        ' Find takes the first match at any depth and throws if no control has that name.
        Return CType(s_form.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Sub Pick(ByVal list As String, ByVal item As String)
        ' Setting SelectedItem raises the list's selection events, just as a user's pick would.
        Find(Of ListBox)(list).SelectedItem = item
    End Sub

    Private Shared Function Preview() As Image
        Return Find(Of PictureBox)("PictureBox1").Image
    End Function

    ''' <summary>
    ''' Clicks a button and closes the message boxes that it shows; answers each box's caption
    ''' and text, as "caption: text".
    ''' </summary>
    Private Shared Function Click(ByVal name As String) As List(Of String)
        Dim texts As New List(Of String)

        ' This timer ticks only while messages are pumped, which happens inside PerformClick
        ' during a box's own loop or the scan's DoEvents. Each tick closes and records every open
        ' form other than s_form.
        Using timer As New Timer With {.Interval = 10}
            AddHandler timer.Tick, Sub()
                                       ' ToList copies the forms first, because closing a box
                                       ' changes OpenForms while it is being enumerated. GetField
                                       ' gives Nothing for a form with no non-public field
                                       ' msgbox_text, and the call then throws.
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot s_form).ToList()
                                           texts.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", _
                                               Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' The Using block disposes the timer once the click returns, so a box shown later is
            ' not closed by it.
            Find(Of Button)(name).PerformClick()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Lists the scanners anew, picks one and opens it with file name page, the given file number
    ''' and a new folder (or the folder given); answers the message boxes shown.
    ''' </summary>
    Private Function Open(ByVal scanner As String, Optional ByVal number As String = "0", _
                          Optional ByVal folder As String = Nothing) As List(Of String)
        ' The form carries state over from earlier tests, so an open scanner is closed first. The
        ' Enabled check avoids clicking a disabled button.
        If Find(Of Button)("btnCloseScanner").Enabled Then Assert.Empty(Click("btnCloseScanner"))
        Assert.Empty(Click("btnSelectScanner"))
        Pick("lboxScanners", scanner)
        ' A new folder makes the file names start clean. A given folder is used as it is and not
        ' created, which lets Job12 pass a folder that does not exist.
        m_out = If(folder, Directory.CreateDirectory(Path.Combine(s_root, Path.GetRandomFileName())).FullName)
        Find(Of TextBox)("txtFileName").Text = "page"
        Find(Of TextBox)("txtFileNumber").Text = number
        Find(Of TextBox)("txtFilePathName").Text = m_out
        ' The file name, number and folder fields are filled before this click, because the form
        ' passes them to the SDK when it opens the scanner. Job12 and Rule5 see those calls fail
        ' at this click.
        Return Click("btnOpenScanner")
    End Function

    ''' <summary>
    ''' Picks the parameters that these scans vary and sets them.
    ''' </summary>
    Private Shared Sub SetParameters(Optional ByVal scanAs As String = "BW", Optional ByVal dpi As String = "200", _
                                     Optional ByVal compression As String = "0 None", Optional ByVal blank As String = "1 None", _
                                     Optional ByVal rotation As String = "1     Automatic")
        Pick("lboxScanAs", scanAs)
        Pick("lboxDPIResolution", dpi)
        Pick("lboxCompressionType", compression)
        Pick("lboxBlankImageDeletion", blank)
        Pick("lboxImageRotation", rotation)
        ' Picking an item changes only the list, and this click sends the picks to the SDK.
        ' Assert.Empty checks that no SDK error box appeared.
        Assert.Empty(Click("btnSetParameters"))
    End Sub

    ''' <summary>
    ''' Starts a scan that shows no message box; answers the names of all files in the folder.
    ''' </summary>
    Private Function Scan() As String()
        Assert.Empty(Click("btnStartScan"))
        ' Zero-padded numbers make name order the same as page order.
        Return Directory.GetFiles(m_out).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub Job01_StartShowsTheDefaults()
        Dim lists() As String = {"lboxLanguages", "lboxPaperSource", "lboxScanAs", "lboxDocumentType", "lboxDPIResolution", _
            "lboxCompressionType", "lboxJPEGQuality", "lboxSharpen", "lboxBlankImageDeletion", "lboxImageRotation"}

        Assert.Equal({"English_USA", "ADF Duplex", "BW", "Text with Graphics", "200", "0 None", "50 Good", "None", "1 None", _
                      "1     Automatic"}, lists.Select(Function(n) Find(Of ListBox)(n).Text).ToArray())
        Assert.True(Find(Of Button)("btnSelectScanner").Enabled)
    End Sub

    <Fact>
    Public Sub Job02_SelectScannerListsTheScannersAndLocksTheLanguage()
        ' The result is not checked here, since only the list and the language lock matter.
        Click("btnSelectScanner")

        Assert.Equal({"Desk", "Feeder"}, Find(Of ListBox)("lboxScanners").Items.Cast(Of String)().ToArray())
        Assert.False(Find(Of ListBox)("lboxLanguages").Enabled)
    End Sub

    <Fact>
    Public Sub Job03_PickingAScannerEnablesOpen()
        Click("btnSelectScanner")
        ' This leaves Feeder picked. Job04 then opens Desk without closing first, because
        ' btnCloseScanner is still disabled.
        Pick("lboxScanners", "Feeder")

        Assert.True(Find(Of GroupBox)("gboxOpen").Enabled)
        Assert.True(Find(Of Button)("btnOpenScanner").Enabled)
    End Sub

    <Fact>
    Public Sub Job04_OpenScannerMovesToTheOpenState()
        Assert.Empty(Open("Desk"))

        Assert.False(Find(Of Button)("btnOpenScanner").Enabled)
        Assert.False(Find(Of Button)("btnSelectScanner").Enabled)
        For Each name As String In {"btnSetParameters", "btnCloseScanner", "btnISFBAttached", "btnShowScannerSetup", "btnStartScan"}
            Assert.True(Find(Of Button)(name).Enabled, name)
        Next
        Assert.True(Find(Of GroupBox)("gboxParameters").Enabled)
    End Sub

    <Fact>
    Public Sub Job05_SetParametersReachTheScan()
        Open("Desk")
        SetParameters(scanAs:="Grayscale", dpi:="100", compression:="6 JPEG")

        Assert.Equal({"page000001.jpg", "page000002.jpg", "page000003.jpg"}, Scan())
        Using page As New Bitmap(Path.Combine(m_out, "page000001.jpg"))
            ' Sheet a at 100 dpi is 96*100/96 = 100 wide and 144*100/96 = 150 high. The .jpg names
            ' show that "6 JPEG" made the form pick file type 4.
            Assert.Equal(New Size(100, 150), page.Size)
            ' The red square, scanned in gray.
            Dim c As Color = page.GetPixel(20, 20)
            ' In gray, R, G and B are all near 76. The bounds leave room for JPEG loss. Pixel (20,
            ' 20) lies inside the square, which after scaling runs from about 10 to 31.
            Assert.InRange(CInt(c.R) - c.B, -4, 4)
            Assert.InRange(c.G, 60, 95)
        End Using
    End Sub

    <Fact>
    Public Sub Job06_IsFBAttachedAnswersForEachScanner()
        Open("Desk")
        ' Desk has a Flatbed folder and Feeder has none, so the stub answers 1 and then 0.
        Assert.Equal({"TestVB: IsFBAttached = " & vbCrLf & "1"}, Click("btnISFBAttached"))

        Open("Feeder")
        Assert.Equal({"TestVB: IsFBAttached = " & vbCrLf & "0"}, Click("btnISFBAttached"))
    End Sub

    <Fact>
    Public Sub Job07_ShowScannerSetupShowsTheSetup()
        Open("Desk")

        ' The stub captions its setup box with the scanner name and " Setup".
        Assert.StartsWith("Desk Setup: ", Assert.Single(Click("btnShowScannerSetup")))
    End Sub

    <Fact>
    Public Sub Job08_StartScanSavesEverySheetAndPreviewsTheLast()
        Open("Desk")
        SetParameters()
        Assert.Equal({"page000001.tif", "page000002.tif", "page000003.tif"}, Scan())
        ' A width of 300 is sheet c, the last of the three.
        Assert.Equal(300, Preview().Width)

        Open("Desk")
        SetParameters()
        Find(Of CheckBox)("cbxScan1Page").Checked = True
        Try
            Assert.Equal({"page000001.tif"}, Scan())
            ' With one page only, sheet a is scanned, and it is 200 wide.
            Assert.Equal(200, Preview().Width)
        Finally
            Find(Of CheckBox)("cbxScan1Page").Checked = False
        End Try
    End Sub

    <Fact>
    Public Sub Job09_StopScanEndsTheScanAfterTheCurrentSheet()
        Dim stopEnabled As Boolean?
        Dim onPage As KODAKSCANSDK.ScanEventHandler = Sub(args)
                                                           ' The Nothing check makes the handler act only on
                                                           ' the first page. It records whether Stop was live
                                                           ' during the scan and then clicks it.
                                                           If stopEnabled Is Nothing Then
                                                               stopEnabled = Find(Of Button)("btnStopScan").Enabled
                                                               Click("btnStopScan")
                                                           End If
                                                       End Sub

        Open("Desk")
        SetParameters()
        ' The user clicks Stop while the first page is saved.
        AddHandler KODAKSCANSDK.Program.ScanEvent, onPage
        Try
            ' ScanEvent is raised after page000001 is saved. The click sets the stub's stop flag,
            ' and the loop ends after its DoEvents, so sheets b and c are never read.
            Assert.Equal({"page000001.tif"}, Scan())
        Finally
            RemoveHandler KODAKSCANSDK.Program.ScanEvent, onPage
        End Try
        Assert.True(stopEnabled)
        Assert.False(Find(Of Button)("btnStopScan").Enabled)
    End Sub

    <Fact>
    Public Sub Job10_CloseScannerGoesBackToSelectAndCanOpenAgain()
        Open("Desk")
        SetParameters()
        Scan()

        Assert.Empty(Click("btnCloseScanner"))
        Assert.True(Find(Of Button)("btnSelectScanner").Enabled)
        Assert.True(Find(Of Button)("btnOpenScanner").Enabled)
        Assert.False(Find(Of Button)("btnCloseScanner").Enabled)
        Assert.False(Find(Of Button)("btnStartScan").Enabled)
        ' Closing also clears the preview.
        Assert.Null(Preview())

        ' Open works again without a new pick, because the scanner chosen before stays selected.
        Assert.Empty(Click("btnOpenScanner"))
        Assert.True(Find(Of Button)("btnCloseScanner").Enabled)
    End Sub

    <Fact>
    Public Sub Job11_UddsCalibrationRunsToCompletion()
        Dim status As TextBox = Find(Of TextBox)("TextBoxUDDSStatus")

        Open("Desk")
        Assert.Empty(Click("btnStartUDDSCal"))
        ' The first check comes before the stub's 3 seconds have passed, so it answers
        ' CALIBRATING.
        Click("btnCheckUDDSCal")
        Assert.Equal("Not complete", status.Text)

        ' 3.5 seconds is past the stub's 3 seconds, so the check now answers OK.
        Threading.Thread.Sleep(3500)
        Click("btnCheckUDDSCal")
        Assert.Equal("Completed" & vbCrLf & "successfully", status.Text)
    End Sub

    <Fact>
    Public Sub Job12_AnSdkErrorIsShownAndTheSequenceGoesOn()
        Dim shown As List(Of String) = Open("Desk", folder:=Path.Combine(s_root, "missing"))

        ' The stub answers an error code for a folder that does not exist. The pattern takes that
        ' code as hex digits with no leading zero.
        Assert.Matches("^TestVB: An error occurred: SetFilePathName\r\n[1-9A-F][0-9A-F]*$", Assert.Single(shown))
        ' Close being enabled shows that the form finished opening despite the error.
        Assert.True(Find(Of Button)("btnCloseScanner").Enabled)
        Assert.Equal({"TestVB: IsFBAttached = " & vbCrLf & "1"}, Click("btnISFBAttached"))
    End Sub

    <Fact>
    Public Sub Rule1_CompressionPicksTheFileTypeAndJpegQuality()
        Dim quality As ListBox = Find(Of ListBox)("lboxJPEGQuality")

        Open("Desk")
        Pick("lboxCompressionType", "6 JPEG")
        Assert.True(quality.Enabled)
        Pick("lboxCompressionType", "0 None")
        Assert.False(quality.Enabled)

        SetParameters(compression:="5 Group4")
        Assert.False(quality.Enabled)
        ' Group4 still gives .tif names, so it is saved as TIFF like "0 None".
        Assert.Equal({"page000001.tif", "page000002.tif", "page000003.tif"}, Scan())
    End Sub

    <Fact>
    Public Sub Rule2_SharpenIsOffInBlackAndWhite()
        Open("Desk")

        Pick("lboxScanAs", "BW")
        Assert.False(Find(Of ListBox)("lboxSharpen").Enabled)
        Pick("lboxScanAs", "Color")
        Assert.True(Find(Of ListBox)("lboxSharpen").Enabled)
    End Sub

    <Fact>
    Public Sub Rule3_BlankDeletionPercentIsLiveOnlyWithContent()
        Dim percent As NumericUpDown = Find(Of NumericUpDown)("NumericUpDown1")

        Open("Desk")
        Pick("lboxBlankImageDeletion", "1 None")
        Assert.False(percent.Enabled)
        Pick("lboxBlankImageDeletion", "2 Content")
        Assert.True(percent.Enabled)

        ' Sheet a has less than 20% of content, sheet b none and sheet c more.
        percent.Value = 20
        SetParameters(blank:="2 Content")
        ' With 20 percent, sheet a (400 of 13824 pixels, about 3%) and sheet b (0%) are deleted.
        ' Sheet c (10000 of 20736, about 48%) is kept and numbered 1.
        Assert.Equal({"page000001.tif"}, Scan())
        Assert.Equal(300, Preview().Width)
    End Sub

    <Fact>
    Public Sub Rule4_RotationCodeIsCutFromTheItemText()
        Open("Desk")
        SetParameters(rotation:="90   Degrees")
        Scan()

        Using page As Image = Image.FromFile(Path.Combine(m_out, "page000001.tif"))
            ' A 90 degree turn makes sheet a, 200 by 300, into 300 by 200. This shows the form
            ' sent 90 and not the whole item text.
            Assert.Equal(New Size(300, 200), page.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Rule5_PreviewCounterFollowsTheFileNumber()
        Open("Desk")
        SetParameters()
        Find(Of CheckBox)("cbxScan1Page").Checked = True
        Scan()
        Find(Of CheckBox)("cbxScan1Page").Checked = False
        ' The second scan goes on from page000002; page000003 would be sheet b, 250 wide.
        Assert.Equal(4, Scan().Length)
        Assert.Equal(300, Preview().Width)

        Open("Desk", number:="10")
        SetParameters()
        ' The stub's counter was 10, and each file takes the counter plus one.
        Assert.Equal({"page000011.tif", "page000012.tif", "page000013.tif"}, Scan())

        ' Text that is not a whole number leaves the counter at 13.
        Find(Of TextBox)("txtFileNumber").Text = "x"
        ' This makes 11 to 16. The form did not send "x" at scan time, since no error box
        ' appeared.
        Assert.Equal(6, Scan().Length)
        Assert.Equal(300, Preview().Width)

        ' So does an open with such text, once the SDK has answered with an error.
        Assert.StartsWith("TestVB: An error occurred: SetFileNumber", Assert.Single(Open("Desk", number:="x")))
        ' The stub's counter stood at 16 after the last scan. The failed SetFileNumber keeps it
        ' there, so the new folder gets 17 to 19.
        Assert.Equal({"page000017.tif", "page000018.tif", "page000019.tif"}, Scan())
        Assert.Equal(300, Preview().Width)
    End Sub
End Class
