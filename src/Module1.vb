''' <summary>
''' Shared helpers for the form: Win32 RECT and point layouts with user32 calls for the cursor's
''' screen position and a window's screen rectangle, an angle function, and a digits-only check on
''' text.
''' </summary>
Module Module1
    '#########################################################################
    '　Windows API（地図クリック位置の取得用）
    '#########################################################################
    Public Structure RECT
        ''' <summary>
        ''' Keep the field order left, top, right, bottom, because GetWindowRect fills this
        ''' structure by position.
        ''' </summary>
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure

    Public Structure POINTAPI
        Dim Dx As Integer
        Dim Dy As Integer
    End Structure

    Public Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    Public Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As RECT) As Integer

    '#########################################################################
    '　点 (X, Y) の角度（ラジアン）
    '#########################################################################
    Public Function Atn2(ByVal X As Double, ByVal Y As Double) As Double
        ' Math.Atan2 takes Y first, so the arguments are swapped; for example, Atn2(0, 1) gives
        ' π/2 and Atn2(-1, 0) gives π.
        Return Math.Atan2(Y, X)
    End Function

    '#########################################################################
    '　空でなく、全て 0～9 の文字なら True
    '#########################################################################
    Public Function IsAllDigit(ByVal s As String) As Boolean
        ' VB compares Nothing equal to "", so Nothing also gives False here.
        If s = "" Then
            Return False
        End If
        For Each c As Char In s
            ' Characters are compared by code, so only ASCII 0 to 9 pass; "-5", "1.5" and
            ' full-width digits give False.
            If c < "0"c Or c > "9"c Then
                Return False
            End If
        Next
        Return True
    End Function
End Module
