' Stand-in for AxVelteVik.AxKDImage, the Windows Forms host of the VelteVik imaging ActiveX control
' (a renderer and a scanner device that cannot be had here). A plain control with only the members
' the code calls: each keeps or hands back what it is given and reports success. It draws nothing
' and reads or writes no picture file.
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

        Public Event OnImageMouseDown As IKDImageEvents_OnImageMouseDownEventHandler

        Public Property OcxState As AxHost.State
        Public Property ScannerHorzDPI As Integer
        Public Property CustomCursor As Integer
        Public Property CustomCursorEnabled As Boolean
        Public Property DrawFillMode As VelteVik.TxFillMode
        Public Property DrawFillColor As Color
        Public Property DrawLineColor As Color
        Public Property TextFontBold As Boolean
        Public Property TextFontItalic As Boolean
        Public Property TIFFCompression As Integer
        Public Property PictureColorCount As VelteVik.TxColorCount
        Public Property PictureWidth As Integer
        Public Property PictureHeight As Integer
        Public Property PictureResX As Integer
        Public Property PictureResY As Integer

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Function GetErrorMsg(ByVal MsgID As Integer) As String
            Return [Enum].GetName(GetType(VelteVik.ErrorCodes), MsgID)
        End Function

        Public Function FileNew(ByVal Width As Integer, ByVal Height As Integer, ByVal ColorCount As VelteVik.TxColorCount, ByVal ResX As Integer, ByVal ResY As Integer) As Integer
            PictureWidth = Width : PictureHeight = Height : PictureColorCount = ColorCount
            Return PictureChangeRes(ResX, ResY)
        End Function

        Public Function PictureChangeRes(ByVal ResX As Integer, ByVal ResY As Integer) As Integer
            PictureResX = ResX : PictureResY = ResY
            Return 0
        End Function

        Public Function PictureResize(ByVal Width As Integer, ByVal Height As Integer, ByVal Stretch As Boolean) As Integer
            PictureWidth = Width : PictureHeight = Height
            Return 0
        End Function

        Public Function ConvertColorCount(ByVal NewColor As VelteVik.TxColorCount) As Integer
            PictureColorCount = NewColor
            Return 0
        End Function

        Public Function DrawRectangle(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
            Return 0
        End Function

        Public Function TextWriteLine(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Text As String) As Integer
            Return 0
        End Function

        Public Function TextWriteMemo(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal Text As String) As Integer
            Return 0
        End Function

        Public Function TextCalcWidth(ByVal Text As String) As Integer
            Return 0
        End Function

        Public Function TextCalcFontHeight() As Integer
            Return 0
        End Function

        ' Total is left as the caller gave it.
        Public Function ImageCountFromFile(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType, ByRef Total As Integer) As Integer
            Return 0
        End Function

        Public Function FileOpen(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType, ByVal PageNumber As Integer) As Integer
            Return 0
        End Function

        Public Function FileSave(ByVal FileName As String, ByVal PictureType As VelteVik.TxPictureType) As Integer
            Return 0
        End Function

        Public Function TIFFIncludePage(ByVal FileName As String, ByVal PageNumber As Integer) As Integer
            Return 0
        End Function

        Public Function TIFFExcludePage(ByVal FileName As String, ByVal PageNumber As Integer) As Integer
            Return 0
        End Function

        Public Sub MemoryRelease()
        End Sub

        Public Sub Clear()
        End Sub

        Public Sub ZoomToFit(ByVal FitMode As VelteVik.TxFitMode)
        End Sub
    End Class

End Namespace
