' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library, not on Mono):
' only the members the program calls. Twips are 1/1440 inch; pixels are measured at the screen's DPI.
Imports System.Drawing

Namespace Microsoft.VisualBasic.Compatibility.VB6

    <HideModuleName()>
    Public Module Support

        Private Function ScreenDpi() As SizeF
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return New SizeF(g.DpiX, g.DpiY)
            End Using
        End Function

        Public Function TwipsPerPixelX() As Single
            Return 1440.0F / ScreenDpi().Width
        End Function

        Public Function TwipsPerPixelY() As Single
            Return 1440.0F / ScreenDpi().Height
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerPixelX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixelY()
        End Function

        ''' <summary>VB6 Format: numbers, and strings that hold numbers, take a numeric format; anything else is returned as text.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If IsNumeric(Expression) Then Return CDbl(Expression).ToString(Style)
            Return CStr(Expression)
        End Function

    End Module

End Namespace
