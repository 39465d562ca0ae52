' Stands in for the scanner SDK and the scanners behind it, so that the form can run without them.
' The attached scanners are the folders in the folder that KODAKSCANSDK_DEVICES names: a folder's
' name is the scanner's name, the image files directly in it are the sheets in its feeder, in name
' order, and its subfolder Flatbed, where it has one, holds the page on its glass. Every function
' answers 0 when done and an error code otherwise, but SelectScanner, which answers the names, and
' IsFBAttached, which answers 1 or 0.

Public Delegate Sub ScanEventHandler(ByVal args As String)

Public Class Program

    Public Shared Event ScanEvent As ScanEventHandler

    Private Const OK As Integer = 0
    Private Const CALIBRATING As Integer = 10
    Private Const NO_DEVICES As Integer = &H1001
    Private Const NOT_INITIALIZED As Integer = &H1002
    Private Const UNKNOWN_SCANNER As Integer = &H1003
    Private Const INVALID_VALUE As Integer = &H1004
    Private Const NO_SCANNER As Integer = &H1005
    Private Const NOT_OPEN As Integer = &H1006
    Private Const BUSY As Integer = &H1007
    Private Const NO_PAPER As Integer = &H1008
    Private Const NO_DESTINATION As Integer = &H1009
    Private Const NO_CALIBRATION As Integer = &H100A

    Private Const CALIBRATION_SECONDS As Integer = 3
    ' A pixel darker than this on the 0 to 255 gray scale is not white.
    Private Const WHITE As Integer = 200
    Private Shared ReadOnly IMAGE_TYPES() As String = {".bmp", ".gif", ".jpeg", ".jpg", ".png", ".tif", ".tiff"}

    Private m_devices As String
    Private m_names() As String
    Private m_scanner As String
    Private m_open As String
    Private m_fileNumber As Integer
    Private m_fileName As String
    Private m_filePathName As String
    Private m_language As Integer
    Private m_logLevel As Integer
    Private m_profile As Integer = 1
    Private m_paperSource As Integer = 3
    Private m_scanAs As Integer
    Private m_documentType As Integer = 1
    Private m_dpi As Integer = 200
    Private m_fileType As Integer
    Private m_compression As Integer
    Private m_jpegQuality As Integer = 50
    Private m_sharpen As Integer
    Private m_rotation As Integer = 1
    Private m_blankDeletion As Integer = 1
    Private m_blankPercent As Integer
    Private m_showUI As Integer
    Private m_scanning As Boolean
    Private m_stop As Boolean
    Private m_calibration As Stopwatch

    ''' <summary>
    ''' Keeps a whole number from min to max, and where codes are given, only one of them.
    ''' </summary>
    Private Shared Function Keep(ByRef target As Integer, ByVal value As String, ByVal min As Integer, _
                                 ByVal max As Integer, ByVal ParamArray codes() As Integer) As Integer
        Dim n As Integer

        If Not Integer.TryParse(value, n) OrElse n < min OrElse n > max Then Return INVALID_VALUE
        If codes.Length > 0 AndAlso Array.IndexOf(codes, n) < 0 Then Return INVALID_VALUE
        target = n
        Return OK
    End Function

    Private Function KeepOpen(ByRef target As Integer, ByVal value As String, ByVal min As Integer, _
                              ByVal max As Integer, ByVal ParamArray codes() As Integer) As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        Return Keep(target, value, min, max, codes)
    End Function

    Public Function SetLanguage(ByVal value As String) As Integer
        Return Keep(m_language, value, 0, 2)
    End Function

    Public Function SetLogLevel(ByVal value As String) As Integer
        Return Keep(m_logLevel, value, Integer.MinValue, Integer.MaxValue)
    End Function

    Public Function Init(ByVal hWnd As IntPtr) As Integer
        Dim devices As String = Environment.GetEnvironmentVariable("KODAKSCANSDK_DEVICES")

        If String.IsNullOrEmpty(devices) OrElse Not Directory.Exists(devices) Then Return NO_DEVICES
        m_devices = devices
        m_names = Directory.GetDirectories(devices).Select(Function(d) Path.GetFileName(d)).ToArray()
        Array.Sort(m_names, StringComparer.Ordinal)
        Return OK
    End Function

    Public Function SelectScanner() As String
        If m_names Is Nothing Then Return ""
        Return String.Join(",", m_names)
    End Function

    Public Function SetScanner(ByVal value As String) As Integer
        If m_names Is Nothing OrElse Array.IndexOf(m_names, value) < 0 Then Return UNKNOWN_SCANNER
        m_scanner = value
        Return OK
    End Function

    Public Function SetFileNumber(ByVal value As String) As Integer
        Return Keep(m_fileNumber, value, 0, Integer.MaxValue)
    End Function

    Public Function SetFileName(ByVal value As String) As Integer
        If String.IsNullOrEmpty(value) Then Return INVALID_VALUE
        m_fileName = value
        Return OK
    End Function

    Public Function SetFilePathName(ByVal value As String) As Integer
        If Not Directory.Exists(value) Then Return INVALID_VALUE
        m_filePathName = value
        Return OK
    End Function

    Public Function OpenScanner(ByVal hWnd As IntPtr) As Integer
        If m_names Is Nothing Then Return NOT_INITIALIZED
        If m_scanner Is Nothing Then Return NO_SCANNER
        m_open = Path.Combine(m_devices, m_scanner)
        Return OK
    End Function

    Public Function SetScannerProfile(ByVal value As String) As Integer
        Return KeepOpen(m_profile, value, Integer.MinValue, Integer.MaxValue)
    End Function

    Public Function SetPaperSource(ByVal value As String) As Integer
        Return KeepOpen(m_paperSource, value, 0, 4)
    End Function

    Public Function SetScanAs(ByVal value As String) As Integer
        Return KeepOpen(m_scanAs, value, 0, 2)
    End Function

    Public Function SetDocumentType(ByVal value As String) As Integer
        Return KeepOpen(m_documentType, value, 0, 3)
    End Function

    Public Function SetDPIResolution(ByVal value As String) As Integer
        Return KeepOpen(m_dpi, value, 100, 1200)
    End Function

    Public Function SetFileType(ByVal value As String) As Integer
        Return KeepOpen(m_fileType, value, 0, 4, 0, 4)
    End Function

    Public Function SetCompressionType(ByVal value As String) As Integer
        Return KeepOpen(m_compression, value, 0, 6, 0, 5, 6)
    End Function

    Public Function SetJPEGQuality(ByVal value As String) As Integer
        Return KeepOpen(m_jpegQuality, value, 1, 100)
    End Function

    Public Function SetSharpen(ByVal value As String) As Integer
        Return KeepOpen(m_sharpen, value, 0, 3)
    End Function

    Public Function SetImageRotation(ByVal value As String) As Integer
        Return KeepOpen(m_rotation, value, 0, 360, 0, 1, 2, 90, 180, 270, 360)
    End Function

    Public Function SetBlankImageDeletion(ByVal value As String) As Integer
        Return KeepOpen(m_blankDeletion, value, 1, 2)
    End Function

    Public Function SetBlankImageDeletionPercent(ByVal value As String) As Integer
        Return KeepOpen(m_blankPercent, value, 0, 100)
    End Function

    Public Function ShowScannerUI(ByVal value As String) As Integer
        Return KeepOpen(m_showUI, value, 0, 1)
    End Function

    Public Function IsFBAttached() As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        If Directory.Exists(Path.Combine(m_open, "Flatbed")) Then Return 1
        Return 0
    End Function

    Public Function ShowScannerSetup(ByVal hWnd As IntPtr) As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        MessageBox.Show(Control.FromHandle(hWnd), String.Join(vbCrLf, _
            "Language: " & m_language, "Log level: " & m_logLevel, "Profile: " & m_profile, _
            "Paper source: " & m_paperSource, "Scan as: " & m_scanAs, "Document type: " & m_documentType, _
            "DPI: " & m_dpi, "File type: " & m_fileType, "Compression: " & m_compression, _
            "JPEG quality: " & m_jpegQuality, "Sharpen: " & m_sharpen, "Rotation: " & m_rotation, _
            "Blank image deletion: " & m_blankDeletion & " (" & m_blankPercent & "%)"), _
            m_scanner & " Setup")
        Return OK
    End Function

    ''' <summary>
    ''' Scans the feeder's sheets, or the flatbed's page with paper source 4, into numbered files,
    ''' and raises ScanEvent("1") after each saved page. Between sheets the window's waiting
    ''' messages are handled, so that StopScan can end the scan after the current sheet.
    ''' </summary>
    Public Function StartScan(ByVal onePage As String, ByVal hWnd As IntPtr) As Integer
        Dim feeder As String
        Dim sheets() As String
        Dim page As Bitmap

        If m_open Is Nothing Then Return NOT_OPEN
        If m_scanning Then Return BUSY
        If m_fileName Is Nothing OrElse m_filePathName Is Nothing Then Return NO_DESTINATION

        feeder = If(m_paperSource = 4, Path.Combine(m_open, "Flatbed"), m_open)
        If Not Directory.Exists(feeder) Then Return NO_PAPER
        sheets = Directory.GetFiles(feeder).Where(Function(f) IMAGE_TYPES.Contains(Path.GetExtension(f).ToLowerInvariant())).ToArray()
        Array.Sort(sheets, StringComparer.Ordinal)
        If sheets.Length = 0 Then Return NO_PAPER
        If onePage = "1" OrElse m_paperSource = 4 Then sheets = {sheets(0)}

        If m_showUI = 1 Then ShowScannerSetup(hWnd)

        m_scanning = True
        m_stop = False
        Try
            For Each sheet As String In sheets
                page = Scan(sheet)
                If page IsNot Nothing Then
                    Save(page)
                    page.Dispose()
                    m_fileNumber += 1
                    RaiseEvent ScanEvent("1")
                End If
                Application.DoEvents()
                If m_stop Then Exit For
            Next
        Finally
            m_scanning = False
        End Try
        Return OK
    End Function

    ''' <summary>
    ''' Reads a sheet at the set DPI and colour, and turns it. Answers Nothing for a page that blank
    ''' image deletion leaves out.
    ''' </summary>
    Private Function Scan(ByVal sheet As String) As Bitmap
        Dim page As Bitmap
        Dim data As BitmapData
        Dim pixels() As Integer
        Dim gray, notWhite As Integer

        Using source As Image = Image.FromFile(sheet)
            page = New Bitmap(Math.Max(1, CInt(source.Width * m_dpi / source.HorizontalResolution)), _
                              Math.Max(1, CInt(source.Height * m_dpi / source.VerticalResolution)), PixelFormat.Format32bppArgb)
            page.SetResolution(m_dpi, m_dpi)
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                g.DrawImage(source, 0, 0, page.Width, page.Height)
            End Using
        End Using

        data = page.LockBits(New Rectangle(0, 0, page.Width, page.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        ReDim pixels(page.Width * page.Height - 1)
        Runtime.InteropServices.Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
        For i As Integer = 0 To pixels.Length - 1
            Dim c As Color = Color.FromArgb(pixels(i))
            gray = (c.R * 299 + c.G * 587 + c.B * 114) \ 1000
            If gray < WHITE Then notWhite += 1
            If m_scanAs = 0 Then gray = If(gray < 128, 0, 255)
            If m_scanAs < 2 Then pixels(i) = Color.FromArgb(gray, gray, gray).ToArgb()
        Next
        Runtime.InteropServices.Marshal.Copy(pixels, 0, data.Scan0, pixels.Length)
        page.UnlockBits(data)

        If m_blankDeletion = 2 AndAlso CLng(notWhite) * 100 <= CLng(m_blankPercent) * pixels.Length Then
            page.Dispose()
            Return Nothing
        End If

        Select Case m_rotation
            Case 90 : page.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Case 180 : page.RotateFlip(RotateFlipType.Rotate180FlipNone)
            Case 270 : page.RotateFlip(RotateFlipType.Rotate270FlipNone)
        End Select
        Return page
    End Function

    ''' <summary>
    ''' Saves as the file name, the next file number and .tif (file type 0, with the set compression)
    ''' or .jpg (file type 4, at the set JPEG quality).
    ''' </summary>
    Private Sub Save(ByVal page As Bitmap)
        Dim format As ImageFormat = If(m_fileType = 4, ImageFormat.Jpeg, ImageFormat.Tiff)
        Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(e) e.FormatID = format.Guid)
        Dim parameters As New EncoderParameters(1)
        Dim name As String = Path.Combine(m_filePathName, _
            m_fileName & (m_fileNumber + 1).ToString("000000") & If(m_fileType = 4, ".jpg", ".tif"))

        If m_fileType = 4 Then
            parameters.Param(0) = New EncoderParameter(Encoder.Quality, CLng(m_jpegQuality))
        ElseIf m_compression = 5 Then
            SaveGroup4(page, name)
            Return
        Else
            parameters.Param(0) = New EncoderParameter(Encoder.Compression, CLng(EncoderValue.CompressionNone))
        End If
        page.Save(name, codec, parameters)
    End Sub

    ''' <summary>
    ''' Group 4 holds black and white only: a pixel darker than half is black.
    ''' </summary>
    Private Sub SaveGroup4(ByVal page As Bitmap, ByVal name As String)
        Dim row((page.Width + 7) \ 8 - 1) As Byte

        Using tif As Tiff = Tiff.Open(name, "w")
            tif.SetField(TiffTag.IMAGEWIDTH, page.Width)
            tif.SetField(TiffTag.IMAGELENGTH, page.Height)
            tif.SetField(TiffTag.BITSPERSAMPLE, 1)
            tif.SetField(TiffTag.SAMPLESPERPIXEL, 1)
            tif.SetField(TiffTag.ROWSPERSTRIP, page.Height)
            tif.SetField(TiffTag.COMPRESSION, Compression.CCITTFAX4)
            tif.SetField(TiffTag.PHOTOMETRIC, Photometric.MINISWHITE)
            tif.SetField(TiffTag.RESOLUTIONUNIT, ResUnit.INCH)
            tif.SetField(TiffTag.XRESOLUTION, m_dpi)
            tif.SetField(TiffTag.YRESOLUTION, m_dpi)
            For y As Integer = 0 To page.Height - 1
                Array.Clear(row, 0, row.Length)
                For x As Integer = 0 To page.Width - 1
                    If page.GetPixel(x, y).GetBrightness() < 0.5 Then row(x \ 8) = row(x \ 8) Or CByte(&H80 >> (x Mod 8))
                Next
                tif.WriteScanline(row, y)
            Next
        End Using
    End Sub

    Public Function StopScan() As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        m_stop = m_scanning
        Return OK
    End Function

    Public Function CloseScanner() As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        If m_scanning Then Return BUSY
        m_open = Nothing
        m_calibration = Nothing
        Return OK
    End Function

    Public Function StartCalibration(ByVal mode As String) As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        If mode <> "udds" Then Return INVALID_VALUE
        m_calibration = Stopwatch.StartNew()
        Return OK
    End Function

    Public Function CheckCalibration(ByVal mode As String) As Integer
        If m_open Is Nothing Then Return NOT_OPEN
        If mode <> "udds" Then Return INVALID_VALUE
        If m_calibration Is Nothing Then Return NO_CALIBRATION
        If m_calibration.Elapsed.TotalSeconds < CALIBRATION_SECONDS Then Return CALIBRATING
        Return OK
    End Function

End Class
