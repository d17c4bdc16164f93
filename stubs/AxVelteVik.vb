' Stand-in for AxVelteVik.AxKDImage, the Windows Forms host of the VelteVik imaging ActiveX control
' (the COM control itself cannot be created here). A plain control over the VelteVik library's
' enums and error codes, with only the members the code calls: it keeps one picture as a Bitmap,
' draws rectangles and text on it, reads and writes TIFF pages with System.Drawing, shows the
' picture fitted to the control and raises OnImageMouseDown on a click. No scanner is attached.
Namespace Global.AxVelteVik

    Public Class IKDImageEvents_OnImageMouseDownEvent
        Public button, shift, x, y As Integer
        Public Sub New(ByVal button As Integer, ByVal shift As Integer, ByVal x As Integer, ByVal y As Integer)
            Me.button = button : Me.shift = shift : Me.x = x : Me.y = y
        End Sub
    End Class

    Public Delegate Sub IKDImageEvents_OnImageMouseDownEventHandler(ByVal sender As Object, ByVal e As IKDImageEvents_OnImageMouseDownEvent)

    Public Class AxKDImage
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private picture As Bitmap
        Private zoom As Single = 1
        Private pictureColors As VelteVik.TxColorCount = VelteVik.TxColorCount.ccTrueColor

        Public Event OnImageMouseDown As IKDImageEvents_OnImageMouseDownEventHandler

        Public Property OcxState As AxHost.State
        Public Property ScannerHorzDPI As Integer = 200
        Public Property CustomCursor As Integer
        Public Property CustomCursorEnabled As Boolean
        Public Property DrawFillMode As VelteVik.TxFillMode
        Public Property DrawFillColor As Color = Color.White
        Public Property DrawLineColor As Color = Color.Black
        Public Property TextFont As New Font(FontFamily.GenericSansSerif, 40, GraphicsUnit.Pixel)

        Public Property TextFontBold As Boolean
            Get
                Return TextFont.Bold
            End Get
            Set(ByVal value As Boolean)
                TextFont = New Font(TextFont, If(value, TextFont.Style Or FontStyle.Bold, TextFont.Style And Not FontStyle.Bold))
            End Set
        End Property

        Public Property TextFontItalic As Boolean
            Get
                Return TextFont.Italic
            End Get
            Set(ByVal value As Boolean)
                TextFont = New Font(TextFont, If(value, TextFont.Style Or FontStyle.Italic, TextFont.Style And Not FontStyle.Italic))
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Function GetErrorMsg(ByVal MsgID As Integer) As String
            Return [Enum].GetName(GetType(VelteVik.ErrorCodes), MsgID)
        End Function

        Public Function FileNew(ByVal Width As Integer, ByVal Height As Integer, ByVal ColorCount As VelteVik.TxColorCount, ByVal ResX As Integer, ByVal ResY As Integer) As Integer
            picture = New Bitmap(Width, Height)
            pictureColors = ColorCount
            picture.SetResolution(ResX, ResY)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.White)
            End Using
            Invalidate()
            Return 0
        End Function

        Public Function DrawRectangle(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            Using g As Graphics = Graphics.FromImage(picture), pen As New Pen(DrawLineColor)
                If DrawFillMode = VelteVik.TxFillMode.fmSolid Then g.FillRectangle(New SolidBrush(DrawFillColor), X1, Y1, X2 - X1, Y2 - Y1)
                g.DrawRectangle(pen, X1, Y1, X2 - X1, Y2 - Y1)
            End Using
            Invalidate()
            Return 0
        End Function

        ' X2/Y2 of -1 leave the text unbounded on that side; a memo wraps inside its box.
        Public Function TextWriteLine(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Text As String) As Integer
            Return WriteText(X1, Y1, X2, Y2, Text, New StringFormat(StringFormatFlags.NoWrap))
        End Function

        Public Function TextWriteMemo(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Text As String) As Integer
            Return WriteText(X1, Y1, X2, Y2, Text, New StringFormat())
        End Function

        Private Function WriteText(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Text As String, ByVal format As StringFormat) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            Dim box As New RectangleF(X1, Y1, If(X2 < 0, picture.Width, X2) - X1, If(Y2 < 0, picture.Height, Y2) - Y1)
            Using g As Graphics = Graphics.FromImage(picture), brush As New SolidBrush(DrawLineColor)
                g.DrawString(Text, TextFont, brush, box, format)
            End Using
            Invalidate()
            Return 0
        End Function

        Public Function TextCalcWidth(ByVal Text As String) As Integer
            Return TextRenderer.MeasureText(Text, TextFont).Width
        End Function

        Public Function TextCalcFontHeight() As Integer
            Return TextFont.Height
        End Function

        Public Function ImageCountFromFile(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType, ByRef Total As Integer) As Integer
            If Not IO.File.Exists(FileName) Then Return VelteVik.ErrorCodes.KERROR_FILE_NOT_FOUND
            Using img As Image = Image.FromFile(FileName)
                Total = img.GetFrameCount(Imaging.FrameDimension.Page)
            End Using
            Return 0
        End Function

        Public Function FileOpen(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType, ByVal PageNumber As Integer) As Integer
            If Not IO.File.Exists(FileName) Then Return VelteVik.ErrorCodes.KERROR_FILE_NOT_FOUND
            Dim pages As List(Of Bitmap) = ReadPages(FileName)
            If PageNumber < 1 OrElse PageNumber > pages.Count Then Return VelteVik.ErrorCodes.KERROR_INVALID_ARGUMENT
            picture = pages(PageNumber - 1)
            Invalidate()
            Return 0
        End Function

        ' The picture goes into the TIFF file as page PageNumber; the file is made if it is missing.
        Public Function TIFFIncludePage(ByVal FileName As String, ByVal PageNumber As Integer) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            Dim pages As List(Of Bitmap) = If(IO.File.Exists(FileName), ReadPages(FileName), New List(Of Bitmap))
            pages.Insert(Math.Min(Math.Max(PageNumber - 1, 0), pages.Count), picture)
            WritePages(FileName, pages)
            Return 0
        End Function

        Public Function TIFFExcludePage(ByVal FileName As String, ByVal PageNumber As Integer) As Integer
            If Not IO.File.Exists(FileName) Then Return VelteVik.ErrorCodes.KERROR_FILE_NOT_FOUND
            Dim pages As List(Of Bitmap) = ReadPages(FileName)
            If PageNumber < 1 OrElse PageNumber > pages.Count Then Return VelteVik.ErrorCodes.KERROR_INVALID_ARGUMENT
            pages.RemoveAt(PageNumber - 1)
            If pages.Count = 0 Then IO.File.Delete(FileName) Else WritePages(FileName, pages)
            Return 0
        End Function

        Public Property TIFFCompression As Integer
        Public ReadOnly Property PictureColorCount As VelteVik.TxColorCount
            Get
                Return pictureColors
            End Get
        End Property

        Public ReadOnly Property PictureWidth As Integer
            Get
                Return If(picture Is Nothing, 0, picture.Width)
            End Get
        End Property

        Public ReadOnly Property PictureHeight As Integer
            Get
                Return If(picture Is Nothing, 0, picture.Height)
            End Get
        End Property

        Public ReadOnly Property PictureResX As Integer
            Get
                Return If(picture Is Nothing, 0, CInt(picture.HorizontalResolution))
            End Get
        End Property

        Public ReadOnly Property PictureResY As Integer
            Get
                Return If(picture Is Nothing, 0, CInt(picture.VerticalResolution))
            End Get
        End Property

        Public Function PictureChangeRes(ByVal ResX As Integer, ByVal ResY As Integer) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            picture.SetResolution(ResX, ResY)
            Return 0
        End Function

        Public Function PictureResize(ByVal Width As Integer, ByVal Height As Integer, ByVal Stretch As Boolean) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            Dim resized As New Bitmap(Width, Height)
            resized.SetResolution(picture.HorizontalResolution, picture.VerticalResolution)
            Using g As Graphics = Graphics.FromImage(resized)
                g.Clear(Color.White)
                If Stretch Then g.DrawImage(picture, 0, 0, Width, Height) Else g.DrawImageUnscaled(picture, 0, 0)
            End Using
            picture = resized
            Invalidate()
            Return 0
        End Function

        ' The colour count is kept with the picture; pages are written as System.Drawing makes them.
        Public Function ConvertColorCount(ByVal NewColor As VelteVik.TxColorCount) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            pictureColors = NewColor
            Return 0
        End Function

        Public Function FileSave(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType) As Integer
            If picture Is Nothing Then Return VelteVik.ErrorCodes.KFXERROR_NO_IMAGE
            Select Case PictureType
                Case VelteVik.TxPictureType.ptBMP : picture.Save(FileName, Imaging.ImageFormat.Bmp)
                Case VelteVik.TxPictureType.ptJPEG : picture.Save(FileName, Imaging.ImageFormat.Jpeg)
                Case Else : WritePages(FileName, New List(Of Bitmap) From {picture})
            End Select
            Return 0
        End Function

        ' Releases what MemorySave kept; this stand-in keeps no such copy.
        Public Sub MemoryRelease()
        End Sub

        Public Sub Clear()
            picture = Nothing
            Invalidate()
        End Sub

        Public Sub ZoomToFit(ByVal FitMode As VelteVik.TxFitMode)
            If picture Is Nothing Then Exit Sub
            Dim byWidth As Single = CSng(ClientSize.Width / picture.Width), byHeight As Single = CSng(ClientSize.Height / picture.Height)
            zoom = If(FitMode = VelteVik.TxFitMode.fmFitWidth, byWidth, If(FitMode = VelteVik.TxFitMode.fmFitHeight, byHeight, Math.Min(byWidth, byHeight)))
            Invalidate()
        End Sub

        Private Shared Function ReadPages(ByVal FileName As String) As List(Of Bitmap)
            Dim pages As New List(Of Bitmap)
            Using img As Image = Image.FromFile(FileName)
                For i As Integer = 0 To img.GetFrameCount(Imaging.FrameDimension.Page) - 1
                    img.SelectActiveFrame(Imaging.FrameDimension.Page, i)
                    Dim page As New Bitmap(img)
                    page.SetResolution(img.HorizontalResolution, img.VerticalResolution)
                    pages.Add(page)
                Next
            End Using
            Return pages
        End Function

        ' libgdiplus cannot add pages to a TIFF (SaveAdd), so the pages are written here: uncompressed
        ' RGB, one strip a page, with the page's resolution in dots per inch.
        Private Shared Sub WritePages(ByVal FileName As String, ByVal pages As List(Of Bitmap))
            Using w As New IO.BinaryWriter(IO.File.Create(FileName))
                w.Write(New Byte() {73, 73, 42, 0})
                Dim linkAt As Long = w.BaseStream.Position
                w.Write(0)
                For Each page As Bitmap In pages
                    Dim bits As Imaging.BitmapData = page.LockBits(New Rectangle(0, 0, page.Width, page.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format24bppRgb)
                    Dim row(page.Width * 3 - 1) As Byte, dataAt As Integer = CInt(w.BaseStream.Position)
                    For y As Integer = 0 To page.Height - 1
                        Runtime.InteropServices.Marshal.Copy(bits.Scan0 + y * bits.Stride, row, 0, row.Length)
                        For x As Integer = 0 To row.Length - 1 Step 3
                            Dim blue As Byte = row(x) : row(x) = row(x + 2) : row(x + 2) = blue
                        Next
                        w.Write(row)
                    Next
                    page.UnlockBits(bits)
                    If w.BaseStream.Position Mod 2 = 1 Then w.Write(CByte(0))
                    Dim extraAt As Integer = CInt(w.BaseStream.Position)
                    For Each value As Short In {8S, 8S, 8S}
                        w.Write(value)
                    Next
                    For Each value As Integer In {CInt(page.HorizontalResolution), 1, CInt(page.VerticalResolution), 1}
                        w.Write(value)
                    Next
                    Dim ifdAt As Integer = CInt(w.BaseStream.Position)
                    w.BaseStream.Position = linkAt
                    w.Write(ifdAt)
                    w.BaseStream.Position = ifdAt
                    ' tag, type (3 short, 4 long, 5 rational), count, value or offset
                    Dim entries(,) As Integer = {{256, 4, 1, page.Width}, {257, 4, 1, page.Height}, {258, 3, 3, extraAt}, {259, 3, 1, 1}, {262, 3, 1, 2}, {273, 4, 1, dataAt},
                        {277, 3, 1, 3}, {278, 4, 1, page.Height}, {279, 4, 1, row.Length * page.Height}, {282, 5, 1, extraAt + 6}, {283, 5, 1, extraAt + 14}, {296, 3, 1, 2}}
                    w.Write(CShort(entries.GetLength(0)))
                    For i As Integer = 0 To entries.GetUpperBound(0)
                        w.Write(CShort(entries(i, 0))) : w.Write(CShort(entries(i, 1))) : w.Write(entries(i, 2)) : w.Write(entries(i, 3))
                    Next
                    linkAt = w.BaseStream.Position
                    w.Write(0)
                Next
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If picture IsNot Nothing Then e.Graphics.DrawImage(picture, 0, 0, picture.Width * zoom, picture.Height * zoom)
        End Sub

        ' Button as the control reports it: 1 left, 2 right, 4 middle; Shift 1 Shift, 2 Ctrl, 4 Alt;
        ' X and Y in picture pixels.
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim button As Integer = If(e.Button = MouseButtons.Left, 1, If(e.Button = MouseButtons.Right, 2, 4))
            Dim shift As Integer = If(ModifierKeys.HasFlag(Keys.Shift), 1, 0) Or If(ModifierKeys.HasFlag(Keys.Control), 2, 0) Or If(ModifierKeys.HasFlag(Keys.Alt), 4, 0)
            RaiseEvent OnImageMouseDown(Me, New IKDImageEvents_OnImageMouseDownEvent(button, shift, CInt(e.X / zoom), CInt(e.Y / zoom)))
        End Sub
    End Class

End Namespace
