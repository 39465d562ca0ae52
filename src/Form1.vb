' Drives a scanner through a KODAKSCANSDK.Program object in a fixed order of clicks: set the
' language and list scanners, open the chosen scanner with its file naming settings, send scan
' parameters, then start, stop and close. Every setting is kept in a string field that the list,
' text and check box handlers update, and the click handlers pass those strings to the SDK setters
' unchanged. ConfigureButtons enables only the buttons that fit the current step, so the order of
' SDK calls is kept by the UI rather than by checks in code. During a scan the SDK's ScanEvent
' runs a handler that advances a local file counter, rebuilds the expected image file name and
' shows that file in the picture box.
Imports System.IO
Public Class Form1

    ''' <summary>
    ''' Settings are held as strings in the form the SDK setters take them; the Load handler copies
    ''' several of them into the list boxes, and each control's change handler writes the chosen
    ''' value back here.
    ''' </summary>
    Private m_szPaperSource As String = "3"
    Private m_szShowScannerUI As String = "0"
    Private m_szFileName As String = "img"
    Private m_szFileNumber As String = "0"
    Private m_szFilePathName As String = "C:\twain"
    Private m_szLanguage As String = "0"
    Private m_szScanAs As String = "0"
    Private m_szDpiResolution As String = "200"
    Private m_szDocumentType As String = "1"
    Private m_szFileType As String = "0"
    Private m_szCompressionType As String = "0"
    Private m_szJpegQuality As String = "50"
    Private m_szSharpen As String = "0"
    Private m_szOrthogonalRotation As String = "1"
    Private m_szImageRotation As String = "1"
    Private m_szBlankImageDeletion As String = "1"
    Private m_szBlankImageDeletionPercent As String = "0"
    Private m_szScanner As String = "KODAK Scanner: i2000"
    Private m_szScannerProfile As String = "1"
    Private m_szOnePage As String = "0"
    ''' <summary>
    ''' Local copy of the starting file number, kept as an integer so the scan event can add one per
    ''' page and format the result; it is set from m_szFileNumber in OpenScanner_Click and whenever
    ''' the file number text parses.
    ''' </summary>
    Private filenumber As Integer
    Private m_loglevel As String = "0"
    Private m_szUDDSCalStatus As String = "0"
    ''' <summary>
    ''' The field shares its name with the SDK namespace, so inside this class KODAKSCANSDK means
    ''' the field, and reaching the namespace's types needs the Global qualifier used in Form1_Load.
    ''' </summary>
    Private KODAKSCANSDK As KODAKSCANSDK.Program
    ''' <summary>
    ''' This window handle is the one passed to Init, OpenScanner, ShowScannerSetup and StartScan.
    ''' </summary>
    Private hWnd As IntPtr = Me.Handle

    Private WithEvents MyScanEvent As KODAKSCANSDK.Program

    Private Sub Form1_Load(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) Handles MyBase.Load
        KODAKSCANSDK = New KODAKSCANSDK.Program
        ' Setting SelectedIndex raises each list's SelectedIndexChanged handler when the index
        ' actually changes, so these lines also run the handlers that derive m_szFileType, enable
        ' or disable dependent controls and, for the language list, enable the Select Scanner
        ' button.
        lboxDocumentType.SelectedIndex = Convert.ToInt32(m_szDocumentType)
        lboxLanguages.SelectedIndex = Convert.ToInt32(m_szLanguage)
        lboxPaperSource.SelectedIndex = Convert.ToInt32(m_szPaperSource)
        lboxScanAs.SelectedIndex = Convert.ToInt32(m_szScanAs)
        ' The DPI list is matched by item text rather than index, so the list must contain an item
        ' equal to "200" for this selection to take effect.
        lboxDPIResolution.SelectedItem = m_szDpiResolution
        lboxCompressionType.SelectedIndex = Convert.ToInt32(m_szCompressionType)
        ' These two are set by index, so their handlers overwrite m_szJpegQuality and
        ' m_szBlankImageDeletion with values taken from the item text instead of the field
        ' defaults.
        lboxJPEGQuality.SelectedIndex = 1
        lboxSharpen.SelectedIndex = Convert.ToInt32(m_szSharpen)
        lboxBlankImageDeletion.SelectedIndex = 0
        NumericUpDown1.Value = Convert.ToInt32(m_szBlankImageDeletionPercent)
        lboxImageRotation.SelectedIndex = Convert.ToInt32(m_szImageRotation)
        gboxSelect.Enabled = True
        ' The handler is attached to the shared ScanEvent through the type, so the SDK's scan
        ' notifications reach MyScanEvent_ScanEvent.
        AddHandler Global.KODAKSCANSDK.Program.ScanEvent, _
            New Global.KODAKSCANSDK.ScanEventHandler(AddressOf Me.MyScanEvent_ScanEvent)

    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' End stops the whole process straight away, so nothing runs after this handler.
        KODAKSCANSDK = Nothing
        End
    End Sub

    Private Sub SelectScanner_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles btnSelectScanner.Click
        Dim status As Integer
        Dim szScanners As String

        ' Language is locked once scanners have been listed, because SetLanguage is only sent on
        ' this path, before Init.
        lboxLanguages.Enabled = False
        lblLanguages.Enabled = False

        ' Each failed call shows its status in hex and the method goes on to the next call; a
        ' failure never stops the sequence.
        status = KODAKSCANSDK.SetLanguage(m_szLanguage)
        If status <> 0 Then
            MsgBox("An error occurred: SetLanguage" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetLogLevel(m_loglevel)
        If status <> 0 Then
            MsgBox("An error occurred: SetLogLevel" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.Init(hWnd)
        If status <> 0 Then
            MsgBox("An error occurred: Init" + vbCrLf + status.ToString("X"))
        End If

        ' The SDK returns the scanner names as one comma-separated string, which DisplayScanners
        ' splits into list items.
        szScanners = KODAKSCANSDK.SelectScanner()

        DisplayScanners(szScanners)

    End Sub

    Private Sub DisplayScanners(ByVal strScanners As String)
        Dim psTokens() As String
        Dim psToken As String

        lboxScanners.Enabled = True
        lblSelectScanner.Enabled = True
        lboxScanners.Items.Clear()

        ' Tokens keep any spaces next to the commas, so "A, B" yields "A" and " B"; an empty
        ' string yields one empty item.
        psTokens = Split(strScanners, ",")

        For Each psToken In psTokens
            lboxScanners.Items.Add(psToken)
        Next

    End Sub

    Private Sub OpenScanner_Click(ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles btnOpenScanner.Click
        Dim status As Integer
        Dim nNumber As Integer

        ' The select group stays disabled while the scanner is open; CloseScanner_Click re-enables
        ' it.
        gboxSelect.Enabled = False

        ' Scanner choice and file naming are sent before OpenScanner, and the profile after it;
        ' this order is kept on every open.
        status = KODAKSCANSDK.SetScanner(m_szScanner)
        If status <> 0 Then
            MsgBox("An error occurred: SetScanner" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetFileNumber(m_szFileNumber)
        If status <> 0 Then
            MsgBox("An error occurred: SetFileNumber" + vbCrLf + status.ToString("X"))
        End If
        ' The counter restarts from the same number the SDK was given; text that is empty or not a
        ' whole number leaves it where it is.
        If Integer.TryParse(m_szFileNumber, nNumber) Then
            filenumber = nNumber
        End If

        status = KODAKSCANSDK.SetFileName(m_szFileName)
        If status <> 0 Then
            MsgBox("An error occurred: SetFileName" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetFilePathName(m_szFilePathName)
        If status <> 0 Then
            MsgBox("An error occurred: SetFilePathName" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.OpenScanner(hWnd)
        If status <> 0 Then
            MsgBox("An error occurred: OpenScanner" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetScannerProfile(m_szScannerProfile)
        If status <> 0 Then
            MsgBox("An error occurred: SetScannerProfile" + vbCrLf + status.ToString("X"))
        End If

        gboxOpen.Enabled = False
        gboxParameters.Enabled = True

        ' Moves the buttons to the "Open" state: parameters, scan, close, setup, flatbed check and
        ' calibration become available and the calibration status is cleared.
        ConfigureButtons("Open")

    End Sub

    Private Sub SetParameters_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnSetParameters.Click
        Dim status As Integer

        status = KODAKSCANSDK.SetPaperSource(m_szPaperSource)
        If status <> 0 Then
            MsgBox("An error occurred: SetPaperSource" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetScanAs(m_szScanAs)
        If status <> 0 Then
            MsgBox("An error occurred: SetScanAs" + vbCrLf + status.ToString("X"))
        End If


        status = KODAKSCANSDK.SetDocumentType(m_szDocumentType)
        If status <> 0 Then
            MsgBox("An error occurred: SetDocumentType" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetDPIResolution(m_szDpiResolution)
        If status <> 0 Then
            MsgBox("An error occurred: SetDPIResolution" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetFileType(m_szFileType)
        If status <> 0 Then
            MsgBox("An error occurred: SetFileType" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetCompressionType(m_szCompressionType)
        If status <> 0 Then
            MsgBox("An error occurred: SetCompressionType" + vbCrLf + status.ToString("X"))
        End If

        ' Only compression code "6" sends a JPEG quality; other JPEG codes chosen in the list rely
        ' on whatever quality the SDK already holds.
        If m_szCompressionType = "6" Then
            status = KODAKSCANSDK.SetJPEGQuality(m_szJpegQuality)
            If status <> 0 Then
                MsgBox("An error occurred: SetJPEGQuality" + vbCrLf + status.ToString("X"))
            End If
        End If

        ' Sharpen is sent only when scan-as is not "0", the same rule
        ' lboxScanAs_SelectedIndexChanged uses to disable the sharpen control.
        If m_szScanAs <> "0" Then
            status = KODAKSCANSDK.SetSharpen(m_szSharpen)
            If status <> 0 Then
                MsgBox("An error occurred: SetSharpen" + vbCrLf + status.ToString("X"))
            End If
        End If

        status = KODAKSCANSDK.SetImageRotation(m_szImageRotation)
        If status <> 0 Then
            MsgBox("An error occurred: SetImageRotation" + vbCrLf + status.ToString("X"))
        End If

        status = KODAKSCANSDK.SetBlankImageDeletion(m_szBlankImageDeletion)
        If status <> 0 Then
            MsgBox("An error occurred: SetBlankImageDeletion" + vbCrLf + status.ToString("X"))
        End If

        ' The percentage is sent only for deletion mode "2"; mode "1" disables the percent control
        ' in the UI and sends no value.
        If m_szBlankImageDeletion = "2" Then
            status = KODAKSCANSDK.SetBlankImageDeletionPercent(m_szBlankImageDeletionPercent)
            If status <> 0 Then
                MsgBox("An error occurred: SetBlankImageDeletionPercent" + vbCrLf + status.ToString("X"))
            End If
        End If

        status = KODAKSCANSDK.ShowScannerUI(m_szShowScannerUI)
        If status <> 0 Then
            MsgBox("An error occurred: ShowScannerUI" + vbCrLf + status.ToString("X"))
        End If

        gboxOpen.Enabled = False

        ConfigureButtons("Parameter")
    End Sub


    Private Sub ISFBAttached_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles btnISFBAttached.Click
        Dim status As Integer

        ' The status is shown in hex whatever it is, since here it is a result rather than an
        ' error code.
        status = KODAKSCANSDK.IsFBAttached()
        MsgBox("IsFBAttached = " + vbCrLf + status.ToString("X"))

    End Sub


    Private Sub ShowScannerSetup_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles btnShowScannerSetup.Click
        Dim status As Integer

        status = KODAKSCANSDK.ShowScannerSetup(hWnd)
        If status <> 0 Then
            MsgBox("An error occurred: ShowScannerSetup" + vbCrLf + status.ToString("X"))
        End If

    End Sub

    Private Sub StartScan_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles btnStartScan.Click
        Dim status As Integer

        ' Stop is enabled before StartScan so the user can stop a scan while the call is running;
        ' a failed start disables it again.
        ConfigureButtons("Started")

        status = KODAKSCANSDK.StartScan(m_szOnePage, hWnd)

        If status <> 0 Then
            MsgBox("An error occurred: StartScan" + vbCrLf + status.ToString("X"))
            btnStopScan.Enabled = False
        End If

        gboxParameters.Enabled = False

        ' Start and Close are enabled again after the call returns, whether StartScan succeeded or
        ' not.
        ConfigureButtons("Start")

    End Sub

    Private Sub CloseScanner_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles btnCloseScanner.Click
        Dim status As Integer

        status = KODAKSCANSDK.CloseScanner()

        If status <> 0 Then
            MsgBox("An error occurred: CloseScanner" + vbCrLf + status.ToString("X"))
        End If

        gboxSelect.Enabled = True
        gboxParameters.Enabled = False

        ' The "Close" state disables every scanner button except Open and Select, turns off
        ' calibration and clears the last preview image.
        ConfigureButtons("Close")

    End Sub

    Private Sub StopScan_Click(ByVal sender As System.Object, _
                         ByVal e As System.EventArgs) Handles btnStopScan.Click
        Dim status As Integer

        status = KODAKSCANSDK.StopScan()

        If status <> 0 Then
            MsgBox("An error occurred: StopScan" + vbCrLf + status.ToString("X"))
        End If

        ConfigureButtons("Stop")
    End Sub

    ''' <summary>
    ''' Applies the button layout for a named step; the steps run Language, Selected, Open,
    ''' Parameter, then Started and Start around each scan, Stop, and Close. A state name not listed
    ''' leaves every control as it was.
    ''' </summary>
    Private Sub ConfigureButtons(ByVal state As String)
        Select Case state
            Case "Language"
                btnSelectScanner.Enabled = True
            Case "Selected"
                btnOpenScanner.Enabled = True
                btnISFBAttached.Enabled = False
                btnCloseScanner.Enabled = False
                btnSelectScanner.Enabled = False

            Case "Open"
                btnOpenScanner.Enabled = False
                btnSetParameters.Enabled = True
                btnCloseScanner.Enabled = True
                btnISFBAttached.Enabled = True
                btnShowScannerSetup.Enabled = True
                btnStartScan.Enabled = True
                GroupBoxUDDS.Enabled = True
                TextBoxUDDSStatus.Text = ""

            Case "Parameter"
                btnSetParameters.Enabled = False
                btnStartScan.Enabled = True

            Case "Started"
                btnStopScan.Enabled = True

            Case "Start"
                btnStartScan.Enabled = True
                btnCloseScanner.Enabled = True

            Case "Stop"
                btnStartScan.Enabled = True
                btnStopScan.Enabled = False

            Case "Close"
                btnOpenScanner.Enabled = True
                btnISFBAttached.Enabled = False
                btnCloseScanner.Enabled = False
                btnShowScannerSetup.Enabled = False
                btnSelectScanner.Enabled = True
                btnStartScan.Enabled = False
                btnSetParameters.Enabled = False
                btnStopScan.Enabled = False
                GroupBoxUDDS.Enabled = False
                TextBoxUDDSStatus.Text = ""
                PictureBox1.Image = Nothing

        End Select
    End Sub
    Private Sub lboxLanguages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxLanguages.SelectedIndexChanged
        ' The language and several other settings are sent as the list index in text, so the order
        ' of items in these lists must match the codes the SDK expects.
        m_szLanguage = lboxLanguages.SelectedIndex.ToString()
        ConfigureButtons("Language")
    End Sub

    Private Sub lboxScanners_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxScanners.SelectedIndexChanged
        ' Clearing the list leaves no item selected.
        If lboxScanners.SelectedItem Is Nothing Then Exit Sub
        m_szScanner = lboxScanners.SelectedItem.ToString()
        gboxOpen.Enabled = True
        ConfigureButtons("Selected")
    End Sub

    Private Sub txtFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileName.TextChanged
        m_szFileName = txtFileName.Text
    End Sub

    Private Sub txtFileNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileNumber.TextChanged
        Dim nNumber As Integer

        ' The raw text is kept even if it is not a number, since it goes to SetFileNumber as is;
        ' the counter only follows when the text parses.
        m_szFileNumber = txtFileNumber.Text
        If Integer.TryParse(m_szFileNumber, nNumber) Then
            filenumber = nNumber
        End If
    End Sub

    Private Sub txtFilePathName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilePathName.TextChanged
        m_szFilePathName = txtFilePathName.Text
    End Sub

    Private Sub txtProfile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProfile.TextChanged
        m_szScannerProfile = txtProfile.Text
    End Sub

    Private Sub cbxShowUI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxShowUI.CheckedChanged
        If cbxShowUI.Checked Then
            m_szShowScannerUI = "1"
        Else
            m_szShowScannerUI = "0"
        End If
    End Sub

    Private Sub lboxPaperSource_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxPaperSource.SelectedIndexChanged
        m_szPaperSource = lboxPaperSource.SelectedIndex.ToString()
    End Sub


    Private Sub lboxScanAs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxScanAs.SelectedIndexChanged
        m_szScanAs = lboxScanAs.SelectedIndex.ToString()

        If m_szScanAs = "0" Then
            lblSharpen.Enabled = False
            lboxSharpen.Enabled = False
        Else
            lblSharpen.Enabled = True
            lboxSharpen.Enabled = True
        End If
    End Sub


    Private Sub lboxDocumentType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxDocumentType.SelectedIndexChanged
        m_szDocumentType = lboxDocumentType.SelectedIndex.ToString()
    End Sub


    Private Sub lboxDPIResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxDPIResolution.SelectedIndexChanged
        ' Unlike the index-based lists, DPI sends the item text itself, for example "200".
        m_szDpiResolution = lboxDPIResolution.SelectedItem.ToString()
    End Sub


    Private Sub lboxCompressionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxCompressionType.SelectedIndexChanged
        ' Only the first character of the item text is used as the compression code, so each item
        ' must start with its code digit, for example an item starting "5" gives "5".
        m_szCompressionType = lboxCompressionType.SelectedItem.ToString().Substring(0, 1)

        ' Codes "0" and "5" select file type "0" with a .tif name in the scan event; any other
        ' code selects file type "4" and a .jpg name.
        If m_szCompressionType = "0" Or m_szCompressionType = "5" Then
            'file format TIFF
            m_szFileType = "0"
            lblJPEGQuality.Enabled = False
            lboxJPEGQuality.Enabled = False
        Else
            'file format JPEG
            m_szFileType = "4"
            lblJPEGQuality.Enabled = True
            lboxJPEGQuality.Enabled = True
        End If
    End Sub


    Private Sub lboxJPEGQuality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxJPEGQuality.SelectedIndexChanged
        Dim substr() As String

        ' The quality is the text before the first space, so an item reading "80 high" gives "80";
        ' an item with no space is used whole.
        substr = lboxJPEGQuality.SelectedItem.ToString().Split(" "c)
        m_szJpegQuality = substr(0)

    End Sub


    Private Sub lboxSharpen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxSharpen.SelectedIndexChanged
        m_szSharpen = lboxSharpen.SelectedIndex.ToString()
    End Sub


    Private Sub lboxBlankImageDeletion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lboxBlankImageDeletion.SelectedIndexChanged
        ' As with compression, the mode is the first character of the item text; "1" disables the
        ' percentage control and any other value enables it.
        m_szBlankImageDeletion = lboxBlankImageDeletion.SelectedItem.ToString().Substring(0, 1)

        If m_szBlankImageDeletion = "1" Then
            lblBlankImageDeletionPercent.Enabled = False
            NumericUpDown1.Enabled = False
        Else
            lblBlankImageDeletionPercent.Enabled = True
            NumericUpDown1.Enabled = True
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The spin box value is a Decimal, so its text carries any decimal places the control
        ' shows, for example 5 becomes "5".
        m_szBlankImageDeletionPercent = NumericUpDown1.Value.ToString()

    End Sub

    Private Sub lboxImageRotation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lboxImageRotation.SelectedIndexChanged
        ' The rotation value is the item's first three characters with spaces trimmed, so "90
        ' degrees" gives "90" and "0 none" gives "0"; every item must be at least three characters
        ' long.
        m_szImageRotation = _
        lboxImageRotation.SelectedItem.ToString().Substring(0, 3).Trim()
    End Sub

    Private Sub cbxScan1Page_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxScan1Page.CheckedChanged
        If cbxScan1Page.Checked Then
            m_szOnePage = "1"
        Else
            m_szOnePage = "0"
        End If
    End Sub

    Private Sub MyScanEvent_ScanEvent(ByVal args As String) Handles MyScanEvent.ScanEvent
        Dim filepath As String
        ' Only this argument value loads a page; any other notification from the SDK is ignored
        ' here.
        If args = 1 Then  'increment filenumber once

            ' The counter is advanced before the name is built, so with file number 0 the first
            ' page is looked for as img000001.tif in C:\twain.
            filenumber = filenumber + 1

            If m_szFileType = "0" Then
                ' The number is always padded to six digits, and the extension follows
                ' m_szFileType as set by the compression choice.
                filepath = System.IO.Path.Combine(m_szFilePathName, m_szFileName + filenumber.ToString("000000") + ".tif")
            Else
                filepath = System.IO.Path.Combine(m_szFilePathName, m_szFileName + filenumber.ToString("000000") + ".jpg")
            End If

            ' Create a new stream.
            Using stream As New FileStream(filepath, FileMode.Open, FileAccess.Read)
                ' Get the bitmap from the file using the image.fromstream() function, and copy it,
                ' since that image needs its stream open.
                Using page As Image = Image.FromStream(stream)
                    PictureBox1.Image = New Bitmap(page)
                End Using
            End Using
            ' Stretching fits every page to the picture box whatever its size, which may distort
            ' the aspect ratio.
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        End If
    End Sub

    Private Sub StartUDDSCal_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnStartUDDSCal.Click
        Dim nResult As Integer

        ' The calibration calls take the mode as a text argument; only "udds" is used, and the
        ' result is read later through CheckUDDSCal_Click.
        nResult = KODAKSCANSDK.StartCalibration("udds")
        If nResult <> 0 Then
            MsgBox("An error occurred in StartCalibration. Status: 0x" + nResult.ToString("X"))
        End If
    End Sub

    Private Sub CheckUDDSCal_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles btnCheckUDDSCal.Click
        Dim nResult As Integer
        Dim szMsg As String

        nResult = KODAKSCANSDK.CheckCalibration("udds")
        ' Status 0 means the calibration finished, 10 that it is still running, and any other
        ' value is shown as a hex error.
        If nResult = 0 Then
            szMsg = "Completed" + vbCrLf + "successfully"
        ElseIf nResult = 10 Then
            szMsg = "Not complete"
        Else
            szMsg = "Error: 0x" + nResult.ToString("X")
        End If

        ' The status box is cleared again whenever the scanner is opened or closed.
        TextBoxUDDSStatus.Text = szMsg

    End Sub
End Class
