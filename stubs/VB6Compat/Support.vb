' Plain stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6), which
' is not to be had here: the calls the program makes, through Imports VB6 = ...Compatibility.VB6.
' Format hands on to Microsoft.VisualBasic's Format after reading the style as VB6 did: in a date
' style "m" is the month unless it follows an hour ("n" is always minutes), and an hour is 24-hour
' unless the style has AM/PM. Date or number text is formatted as the date or number it holds.
' TwipsToPixels uses the screen's resolution (1440 twips to the inch).
Public Module Support
    Public Function Format(Expression As Object, Optional Style As String = "") As String
        Dim value As Object = Expression
        If TypeOf value Is String AndAlso Style <> "" Then
            If IsNumeric(value) Then
                value = CDbl(value)
            ElseIf IsDate(value) Then
                value = CDate(value)
            End If
        End If
        If TypeOf value Is Date AndAlso Style <> "" Then Style = DateStyle(Style)
        Return Strings.Format(value, Style)
    End Function

    ' A VB6 date style as a .NET one; named styles ("Short Date" ...) pass unchanged.
    Private Function DateStyle(style As String) As String
        If Array.IndexOf({"general date", "long date", "medium date", "short date", "long time", "medium time", "short time"}, LCase(Trim(style))) >= 0 Then Return style
        Dim twelveHour As Boolean = InStr(style, "am/pm", CompareMethod.Text) > 0 OrElse InStr(style, "a/p", CompareMethod.Text) > 0
        Dim result As New StringBuilder()
        Dim afterHour As Boolean = False
        Dim i As Integer = 0
        While i < style.Length
            Dim c As Char = style(i)
            If c = """"c Then
                Dim close As Integer = style.IndexOf(""""c, i + 1)
                If close < 0 Then close = style.Length - 1
                result.Append(style, i, close - i + 1)
                i = close + 1
                Continue While
            End If
            If c = "\"c AndAlso i + 1 < style.Length Then
                result.Append(style, i, 2)
                i += 2
                Continue While
            End If
            If String.Compare(style, i, "am/pm", 0, 5, StringComparison.OrdinalIgnoreCase) = 0 Then
                result.Append("tt")
                i += 5
                Continue While
            End If
            If String.Compare(style, i, "a/p", 0, 3, StringComparison.OrdinalIgnoreCase) = 0 Then
                result.Append("t")
                i += 3
                Continue While
            End If
            Dim run As Integer = 1
            While i + run < style.Length AndAlso Char.ToLowerInvariant(style(i + run)) = Char.ToLowerInvariant(c)
                run += 1
            End While
            Select Case Char.ToLowerInvariant(c)
                Case "m"c
                    result.Append(If(run >= 3, New String("M"c, Math.Min(run, 4)), New String(If(afterHour, "m"c, "M"c), run)))
                    afterHour = False
                Case "n"c
                    result.Append("m"c, Math.Min(run, 2))
                    afterHour = False
                Case "h"c
                    result.Append(If(twelveHour, "h"c, "H"c), Math.Min(run, 2))
                    afterHour = True
                Case "d"c
                    result.Append(If(run = 5, CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern,
                                  If(run >= 6, CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern, New String("d"c, run))))
                    afterHour = False
                Case "y"c, "s"c
                    result.Append(Char.ToLowerInvariant(c), run)
                    afterHour = False
                Case Else
                    result.Append(c, run)
            End Select
            i += run
        End While
        Return result.ToString()
    End Function

    Public Function TwipsToPixelsX(X As Double) As Double
        Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
            Return X * g.DpiX / 1440
        End Using
    End Function

    Public Function TwipsToPixelsY(Y As Double) As Double
        Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
            Return Y * g.DpiY / 1440
        End Using
    End Function
End Module
