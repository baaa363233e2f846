' Decides whether a stored product key passes a fixed set of format rules. CheckProductKey loads
' the key from the application's saved settings into mstrProductKey, then calls the length test
' and six rule tests. Each of those tests reads that shared field and looks at its own fixed
' 1-based character positions. Across the six rules, every position from 1 to 20 is examined by
' exactly one rule: some rules count uppercase letters, and others join three digits into a number
' and check its range. The key is accepted only when all seven tests pass, so the rule methods
' give meaningful results only after mstrProductKey has been set.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class clsLicenseVer01
    'FoFiPrint form Product Key Test Rules

    Private strPosition01 As String
    Private strPosition02 As String
    Private strPosition03 As String
    Private strPosition04 As String
    Private strPosition05 As String
    Private strPosition06 As String
    Private strPosition07 As String
    Private strPosition08 As String
    Private strPosition09 As String
    Private strPosition10 As String
    Private strPosition11 As String
    Private strPosition12 As String
    Private strPosition13 As String
    Private strPosition14 As String
    Private strPosition15 As String
    Private strPosition16 As String
    Private strPosition17 As String
    Private strPosition18 As String
    Private strPosition19 As String
    Private strPosition20 As String

    ''' <summary>
    ''' Holds the key under test; with no As clause and Option Strict Off it is an Object, so
    ''' members such as Length are resolved at run time.
    ''' </summary>
    Private mstrProductKey = ""

    Public Function TestKeyLength() As Boolean

        Dim ReturnValue As Boolean = False

        ' The key must be exactly 20 characters; a 19 or 21 character key fails here even if every
        ' rule below passes.
        If (mstrProductKey.Length = 20) Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

    Public Function TestRule01() As Boolean

        Dim RE1 As New System.Text.RegularExpressions.Regex("[A-Z]")
        Dim counter01 As Integer
        Dim counter02 As Integer

        Dim ReturnValue As Boolean = False
        Dim strTemp01 As String = ""
        Dim strPositionTest01 As String = ""

        counter01 = 0
        counter02 = 0

        ' Mid$ is 1-based and returns an empty string past the end, so a short key yields fewer
        ' characters here, and the missing ones count as non-letters below.
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 3, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 7, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 8, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 13, 1)

        For counter01 = 1 To 4

            strTemp01 = Mid$(strPositionTest01, counter01, 1)
            ' The regex is case-sensitive, so only A to Z count; "a" or "7" does not.
            If RE1.IsMatch(strTemp01) = True Then
                counter02 = counter02 + 1
            End If

        Next counter01

        ' Exactly two of positions 3, 7, 8 and 13 must be uppercase letters; for example "A", "7",
        ' "B", "3" gives 2 and passes, while three letters fail.
        If counter02 = 2 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

    Public Function TestRule02() As Boolean

        Dim ReturnValue As Boolean = False
        Dim longTest01 = 0I
        Dim strPositionTest01 As String = ""

        ' Positions 1, 11 and 14 are read as one three-digit number, so "1", "5", "0" gives 150.
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 1, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 11, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 14, 1)

        ' Non-numeric text fails here without any conversion being attempted.
        If IsNumeric(strPositionTest01) = False Then
            ReturnValue = False
        Else

            ' Both bounds below are exclusive, so accepted values are 114 to 183 or 327 to 414;
            ' 150 passes and 200 fails.
            longTest01 = Convert.ToInt64(strPositionTest01)

            'ABC-3DE
            If (longTest01 > 113 And longTest01 < 184) Or (longTest01 > 326 And longTest01 < 415) Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If

        End If

        Return ReturnValue

    End Function

    Public Function TestRule03() As Boolean

        Dim ReturnValue As Boolean = False
        Dim longTest01 = 0I
        Dim strPositionTest01 As String = ""

        ' This is the same number TestRule02 checks; here its value selects which range applies to
        ' positions 5, 10 and 16.
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 1, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 11, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 14, 1)

        If IsNumeric(strPositionTest01) = False Then
            ReturnValue = False
        Else

            longTest01 = Convert.ToInt64(strPositionTest01)

            strPositionTest01 = ""
            strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 5, 1)
            strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 10, 1)
            strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 16, 1)

            If IsNumeric(strPositionTest01) = False Then
                ReturnValue = False
            Else

                ' Only values of 328 and above use the upper range; 327, although accepted by
                ' TestRule02, falls to the else branch and needs 134 to 164.
                If longTest01 > 327 Then
                    'ABC-3DE == FGHI
                    longTest01 = Convert.ToInt64(strPositionTest01)
                    ' The exclusive bounds accept 613 to 992; for example, a first number of 400
                    ' with "7", "0", "0" gives 700 and passes.
                    If (longTest01 > 612 And longTest01 < 993) Then
                        ReturnValue = True
                    Else
                        ReturnValue = False
                    End If
                Else
                    'ABC-3DE != FGHI
                    longTest01 = Convert.ToInt64(strPositionTest01)
                    ' The exclusive bounds accept only 134 to 164 for the lower branch.
                    If (longTest01 > 133 And longTest01 < 165) Then
                        ReturnValue = True
                    Else
                        ReturnValue = False
                    End If
                End If
            End If

        End If

        Return ReturnValue

    End Function

    Public Function TestRule04() As Boolean

        Dim RE1 As New System.Text.RegularExpressions.Regex("[A-Z]")
        Dim counter01 As Integer
        Dim counter02 As Integer

        Dim ReturnValue As Boolean = False
        Dim strTemp01 As String = ""
        Dim strPositionTest01 As String = ""

        counter01 = 0
        counter02 = 0

        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 2, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 4, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 9, 1)
        ' This uses the same counting as TestRule01, applied to positions 2, 4, 9 and 12: exactly
        ' two must be uppercase letters.
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 12, 1)

        For counter01 = 1 To 4

            strTemp01 = Mid$(strPositionTest01, counter01, 1)
            If RE1.IsMatch(strTemp01) = True Then
                counter02 = counter02 + 1
            End If

        Next counter01

        If counter02 = 2 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

    Public Function TestRule05() As Boolean

        Dim ReturnValue As Boolean = False
        Dim longTest01 = 0I
        Dim strPositionTest01 As String = ""

        ' Positions 6, 15 and 17 form the number, which must be 847 to 999; "9", "0", "0" passes
        ' and "8", "4", "6" fails.
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 6, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 15, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 17, 1)

        If IsNumeric(strPositionTest01) = False Then
            ReturnValue = False
        Else

            longTest01 = Convert.ToInt64(strPositionTest01)

            'FGH-IJK
            If (longTest01 > 846 And longTest01 < 1000) Then
                ReturnValue = True
            Else
                ReturnValue = False
            End If

        End If

        Return ReturnValue

    End Function

    Public Function TestRule06() As Boolean

        Dim RE1 As New System.Text.RegularExpressions.Regex("[A-Z]")
        Dim counter01 As Integer
        Dim counter02 As Integer

        Dim ReturnValue As Boolean = False
        Dim strTemp01 As String = ""
        Dim strPositionTest01 As String = ""

        counter01 = 0
        counter02 = 0

        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 18, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 19, 1)
        strPositionTest01 = strPositionTest01 & Mid$(mstrProductKey, 20, 1)

        ' Only three positions are gathered here, so the loop stops at 3.
        For counter01 = 1 To 3

            strTemp01 = Mid$(strPositionTest01, counter01, 1)
            If RE1.IsMatch(strTemp01) = True Then
                counter02 = counter02 + 1
            End If

        Next counter01

        ' Exactly one of the last three characters must be an uppercase letter; "A12" passes,
        ' while "AB1" and "123" fail.
        If counter02 = 1 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

    Public Function CheckProductKey() As Boolean

        Dim ReturnValue As Boolean = False
        ' Declared as Object, so the additions below are late-bound; the count ends between 0 and
        ' 7.
        Dim intCheckRules As Object = 0

        ReturnValue = False
        ' GetSetting returns the default "" when no key has been saved, which fails the length
        ' test and therefore the whole check.
        mstrProductKey = GetSetting("FENROVAN FoFiPrint", "Configuration", "ProductKey", "")
        ' Every test runs even after one fails, since none returns early; the order does not
        ' matter because each test only reads mstrProductKey.
        If TestKeyLength() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule01() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule02() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule03() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule04() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule05() = True Then
            intCheckRules = intCheckRules + 1
        End If
        If TestRule06() = True Then
            intCheckRules = intCheckRules + 1
        End If
        ' All seven tests must pass; six out of seven is rejected.
        If intCheckRules = 7 Then
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue

    End Function

End Class
