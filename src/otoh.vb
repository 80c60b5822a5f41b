' Converts uppercase hex text to numbers, decodes angle replies held in the shared string returnv,
' and provides a delay that keeps the form responsive. Each decoder splits returnv on hyphens and
' expects seven hex fields, as BitConverter.ToString produces. It checks the fourth field for its
' reply code and joins the fifth and sixth fields through hextodec into hundredths of a degree.
' Most paths then copy returnv into the given TextBox and clear it, so a reply is decoded only
' once.
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System

Module otoh
    ''' <summary>
    ''' Latest reply text; the decoders read it and then normally reset it to an empty string.
    ''' </summary>
    Public returnv As String
    ''' <summary>
    ''' Millisecond counter from winmm.dll, used by yanshi to measure its wait.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" () As Integer
    ''' <summary>
    ''' Each digit is multiplied by 16 raised to its distance from the right end, so "03E8" gives
    ''' 3*256 + 14*16 + 8 = 1000. Only 0-9 and uppercase A-F match a case. Any other character
    ''' leaves j at the previous digit's value (0 for the first), and an empty string returns 0.
    ''' </summary>
    Public Function hextodec(ByVal opt As String) As Double '十六进制转换十进制
        Dim i, j As Integer
        Dim m As Double
        Dim tmp As String

        For i = 1 To opt.Length
            tmp = Mid(opt, i, 1)
            Select Case tmp
                Case "0"
                    j = 0
                Case "1"
                    j = 1
                Case "2"
                    j = 2
                Case "3"
                    j = 3
                Case "4"
                    j = 4
                Case "5"
                    j = 5
                Case "6"
                    j = 6
                Case "7"
                    j = 7
                Case "8"
                    j = 8
                Case "9"
                    j = 9
                Case "A"
                    j = 10
                Case "B"
                    j = 11
                Case "C"
                    j = 12
                Case "D"
                    j = 13
                Case "E"
                    j = 14
                Case "F"
                    j = 15
            End Select
            m = m + j * (16 ^ (opt.Length - i))
        Next i
        Return m
    End Function

    '60大C伺服计算绝对码值
    Public Function shpjisuan60(ByVal mbox As TextBox) As Double
        ' A runtime error skips to the next statement, leaving b at 0. The reply must have seven
        ' fields and "59" as the fourth; fields five and six are an unsigned count, e.g. "0D-AC"
        ' is 3500, returned as 35.00. Formatting with "0.00" rounds to two decimals.
        On Error Resume Next
        Dim x() As String
        Dim i As Integer
        Dim b As Double
        x = returnv.Split("-")
        i = UBound(x) '返回右边界  
        If i = 6 And x(3) = "59" Then

            b = Format(hextodec(Trim(x(4) + x(5))) / 100, "0.00")

            mbox.Text = returnv
            returnv = ""
        Else
            b = 0
            mbox.Text = returnv
            returnv = ""
        End If

        Return b

    End Function

    '60大C伺服计算绝对码值
    Public Function jtjisuan60(ByVal mbox As TextBox) As Double
        On Error Resume Next
        Dim x() As String
        Dim i As Integer
        Dim b As Double
        x = returnv.Split("-")
        i = UBound(x) '返回右边界  
        ' Same decoding as shpjisuan60, but the accepted reply code is "5D".
        If i = 6 And x(3) = "5D" Then
            b = Format(hextodec(Trim(x(4) + x(5))) / 100, "0.00")

            mbox.Text = returnv
            returnv = ""
        Else
            b = 0
            mbox.Text = returnv
            returnv = ""
        End If
        Return b
    End Function

    '60车载计算绝对码值
    Public Function chzjisuan60(ByVal mbox As TextBox) As Double
        ' Decodes a signed value in which a first hex digit of 8 or more marks a negative angle.
        ' "83-E8" becomes "03E8", which is 1000 and returns -10.00, undoing the negative branch of
        ' udpptzpd.chuizhidy60.
        On Error Resume Next
        Dim x() As String
        Dim b As Double
        Dim s As Double
        x = returnv.Split("-")
        Dim i As Integer
        i = UBound(x)
        If i = 6 AndAlso x(3) = "5B" Then

            If hextodec(Mid(x(4), 1, 1)) >= 8 Then
                ' Subtracting 8 clears the top bit, and the resulting 0-7 digit is joined back as
                ' text before converting.
                s = hextodec(Trim((hextodec(Mid(x(4), 1, 1)) - 8) & Mid(x(4), 2, 1) & x(5)))
                b = Format(-s / 100, "0.00")

                mbox.Text = returnv
                returnv = ""
            End If

            If hextodec(Mid(x(4), 1, 1)) < 8 Then
                s = hextodec(Trim(x(4) + x(5)))
                b = Format(s / 100, "0.00")
                mbox.Text = returnv
                returnv = ""
            End If

        Else
            b = 0
            mbox.Text = returnv
            returnv = ""
        End If
        Return b
    End Function

    '51大C伺服水平计算绝对码值
    Public Function shpjisuan51(ByVal mbox As TextBox) As Double
        ' Identical to shpjisuan60: reply code "59", unsigned hundredths of a degree.
        On Error Resume Next
        Dim x() As String
        Dim i As Integer
        Dim b As Double
        x = returnv.Split("-")
        i = UBound(x) '返回右边界  
        If i = 6 And x(3) = "59" Then

            b = Format(hextodec(Trim(x(4) + x(5))) / 100, "0.00")

            mbox.Text = returnv
            returnv = ""
        Else
            b = 0
            mbox.Text = returnv
            returnv = ""
        End If

        Return b
    End Function

    '51车载水平计算绝对码值
    Public Function chzjisuan51(ByVal mbox As TextBox) As Double
        On Error Resume Next
        Dim x() As String
        Dim b As Double
        Dim s As Double
        x = returnv.Split("-")
        Dim i As Integer
        i = UBound(x)  '返回右边界  
        If i = 6 AndAlso x(3) = "5B" Then
            ' Counts from 1 to 9000 become negative angles (1000 gives -10.00), and counts from
            ' 27000 to 36000 become 360 minus the angle (35000 gives 10.00). A count of 0, or one
            ' from 9001 to 26999, matches neither range, so b stays 0 and neither the TextBox nor
            ' returnv is touched.
            s = hextodec(Trim(x(4) + x(5)))
            If (s >= 1 And s <= 9000) Then
                b = Format(-s / 100, "0.00")
                mbox.Text = returnv
                returnv = ""
            End If

            If (s >= 27000 And s <= 36000) Then
                b = Format(360 - (s / 100), "0.00")
                mbox.Text = returnv
                returnv = ""
            End If

        Else
            b = 0
            mbox.Text = returnv
            returnv = ""
        End If
        Return b

    End Function

    ''' <summary>
    ''' Waits haomiao milliseconds while pumping window messages. The form stays responsive, and its
    ''' event handlers can run during the wait.
    ''' </summary>
    Public Sub yanshi(ByVal haomiao As Integer) '延时
        ' The loop spins without sleeping and pumps messages on every pass. A wait of 0 or less
        ' returns at once without pumping.
        Dim st As Double = timeGetTime
        While timeGetTime < st + haomiao
            My.Application.DoEvents()
        End While
    End Sub
End Module
