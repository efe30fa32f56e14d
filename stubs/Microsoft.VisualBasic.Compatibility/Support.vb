' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here: only the font, twips and Format helpers that Transcriber calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Module Support
        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.Name, Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        ' A twip is 1/1440 inch; the screen's DPI gives the pixels in an inch.
        Private Function ScreenDpi() As SizeF
            Using l_Graphics As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return New SizeF(l_Graphics.DpiX, l_Graphics.DpiY)
            End Using
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * ScreenDpi().Width / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * ScreenDpi().Height / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / ScreenDpi().Width
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * 1440 / ScreenDpi().Height
        End Function

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function
    End Module
End Namespace
