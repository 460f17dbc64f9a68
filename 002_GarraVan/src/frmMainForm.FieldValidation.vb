' Checks one cell value against rules held in the dsDll data set and reports whether it passes.
' ValidateFld first handles mandatory and blank values, then calls ValidateData for the datatype
' check. ValidateData may rewrite a DATE value in place through ByRef. ValidateFld then applies a
' Pattern row or an Enum list, and finally the length and fraction-digit limits.
' GetCharVerification is the character filter used by the numeric types. Most failures leave a
' message in the form's strWrongPattern, which the caller must read after a False result;
' FractionDigit, MinVal and MaxVal are also read from form members.
Imports Scripting
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop
Imports TEXCELLib
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form
#Region "Validate Fixed Sheet data"
    ''' <summary>
    ''' MaxVal does two jobs here: it is the maximum length handed to ValidateData, and it is the
    ''' total width used by the fraction-digit check at the end. Because strFldVal is ByRef and is
    ''' passed on ByRef, a DATE value comes back reformatted to the caller.
    ''' </summary>
    Private Function ValidateFld(ByRef strFldVal As String, ByVal strDataType As String, ByVal StrMandatory As String, ByVal MinVal As String, ByVal MaxVal As String, ByVal Dvalue As String, ByVal PatternId As String, ByVal EnumId As String) As Boolean
        'Validate fixed sheet data against DataType minvalue maxvalue length
        Dim MaxLen As String = MaxVal
        Dim drArr() As DataRow
        Dim drEnumArr() As DataRow
        Dim strValue() As String
        Dim fld As String
        ' UCase makes the flag case-insensitive; any other text, including empty, makes the field
        ' optional.
        If UCase(StrMandatory) = "TRUE" Then
            ' Only the empty string counts as missing here; "(Select)" in a mandatory field goes
            ' on to the type and pattern checks.
            If strFldVal = "" Then
                strWrongPattern = ""
                ' An empty mandatory field gets the same message as a bad value: the pattern's
                ' ErrMessages when PatternId is set, otherwise the enum's; with neither id,
                ' strWrongPattern stays empty.
                If PatternId <> "" Then
                    drArr = dsDll.Tables("Pattern").Select("PatternId ='" & PatternId & "'")
                    If drArr.Length > 0 Then
                        strWrongPattern = drArr(0).Item("ErrMessages").ToString()
                    End If
                ElseIf EnumId <> "" Then
                    drEnumArr = dsDll.Tables("EnumErrorMsg").Select("EnumId ='" & EnumId & "'")
                    If drEnumArr.Length > 0 Then
                        strWrongPattern = drEnumArr(0).Item("ErrMessages").ToString()
                    End If
                End If
                Return False
            End If
        Else
            ' An optional field left blank, or left at the "(Select)" placeholder, passes with no
            ' further checks, so strFldVal is non-empty from here on.
            If strFldVal = "" Or strFldVal = "(Select)" Then
                Return True
            End If
        End If

        ' The datatype check runs before any pattern rule, so a value of the wrong type fails with
        ' the pattern's or enum's message rather than a type-specific one.
        If ValidateData(strFldVal, strDataType, PatternId, MaxLen) = False Then
            strWrongPattern = ""
            If PatternId <> "" Then
                drArr = dsDll.Tables("Pattern").Select("PatternId ='" & PatternId & "'")
                If drArr.Length > 0 Then
                    strWrongPattern = drArr(0).Item("ErrMessages").ToString
                End If
            ElseIf EnumId <> "" Then
                drEnumArr = dsDll.Tables("EnumErrorMsg").Select("EnumId ='" & EnumId & "'")
                If drEnumArr.Length > 0 Then
                    strWrongPattern = drEnumArr(0).Item("ErrMessages").ToString()
                End If
            End If
            Return False
        Else
            ' Every path through a pattern row or enum list that is found returns. Only a missing
            ' row, or neither id being given, falls through to the length and fraction checks at
            ' the end.
            If PatternId <> "" Then
                drArr = dsDll.Tables("Pattern").Select("PatternId ='" & PatternId & "'")
                If drArr.Length > 0 Then
                    ' An enum-style pattern keeps its allowed values in the Pattern column
                    ' separated by "|", and the whole value must equal one of them; pattern "A|B"
                    ' accepts "A" but not "AB".
                    If drArr(0).Item("IsEnum") = True Then
                        strWrongPattern = ""
                        strValue = drArr(0).Item("Pattern").ToString.Split("|")
                        For Each fld In strValue
                            If strFldVal = fld Then
                                Return True
                            End If
                        Next
                        strWrongPattern = drArr(0).Item("ErrMessages").ToString
                        Return False
                    Else
                        ' These pattern names are built-in rules, not regular expressions. They
                        ' return at once, skipping the CharNotAllowed, first/last character, range
                        ' and regex checks below.
                        Select Case drArr(0).Item("Pattern").ToString
                            Case "Percentage"
                                If Val(strFldVal) > 100 Then
                                    strWrongPattern = drArr(0).Item("ErrMessages").ToString
                                    Return False
                                ElseIf Not IsNumeric(strFldVal) OrElse Val(strFldVal) - CInt(strFldVal) Then
                                    strWrongPattern = drArr(0).Item("ErrMessages").ToString
                                    Return False
                                Else
                                    strWrongPattern = ""
                                    Return True
                                End If
                            Case "FloatingPercentage", "FloatingPercentage1"
                                Dim maxval1 As String
                                ' FloatingPercentage1 raises the upper bound from 100 to 10000;
                                ' both bounds are inclusive.
                                If drArr(0).Item("Pattern").ToString = "FloatingPercentage1" Then
                                    maxval1 = "10000"
                                Else
                                    maxval1 = "100"
                                End If
                                If Val(strFldVal) > Val(maxval1) Then
                                    strWrongPattern = drArr(0).Item("ErrMessages").ToString
                                    Return False
                                ElseIf FractionDigit <> "" Then
                                    If InStr(strFldVal, ".") > 0 Then
                                        If Mid(strFldVal, InStr(strFldVal, ".") + 1).Length > FractionDigit Then
                                            strWrongPattern = drArr(0).Item("ErrMessages").ToString
                                            Return False
                                        End If
                                    End If

                                End If
                                strWrongPattern = ""
                                Return True
                        End Select
                        ' Every other pattern goes through the general rule columns in this order:
                        ' CharNotAllowed, FirstCharAllowed, LastCharAllowed, GreaterThan,
                        ' LessThan, then the regex. The first broken rule sets its own message and
                        ' returns False.
                        strWrongPattern = ""
                        ' Tokens are "|"-separated keywords. The first empty token, as from an
                        ' empty column or "||", ends the scan, and unrecognised keywords are
                        ' ignored.
                        strValue = drArr(0).Item("CharNotAllowed").ToString.Split("|")
                        For Each fld In strValue
                            If fld = "" Then
                                Exit For
                            End If
                            Select Case UCase(fld)
                                Case "VBCRLF"
                                    ' Alt+Enter in an Excel cell inserts a line break; testing
                                    ' vbCr and vbLf separately already covers vbCrLf.
                                    If InStr(strFldVal, vbCr) > 0 Or InStr(strFldVal, vbLf) > 0 Or InStr(strFldVal, vbCrLf) > 0 Then
                                        strWrongPattern = "Do not use [Alt+Enter] while entering data."
                                        Return False
                                    End If
                                Case "DBLSPACE"
                                    If InStr(strFldVal, "  ", CompareMethod.Text) > 0 Then
                                        strWrongPattern = "Remove double space from the text entered."
                                        Return False
                                    End If
                                Case "TRIMSP"
                                    ' Empty values returned earlier, so reading the last character
                                    ' through strFldVal.Length is in range.
                                    If Mid(strFldVal, 1, 1) = " " Or Mid(strFldVal, strFldVal.Length, 1) = " " Then
                                        strWrongPattern = "Remove space from start or end."
                                        Return False
                                    End If
                                Case "ALPHANUMSTARTEND"
                                    ' Both ends are uppercased before lookup, so lowercase letters
                                    ' pass while spaces or punctuation at either end fail.
                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", UCase(Mid(strFldVal, 1, 1)), CompareMethod.Text) <= 0 Or InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", UCase(Mid(strFldVal, strFldVal.Length, 1)), CompareMethod.Text) <= 0 Then
                                        strWrongPattern = "Data can only start or end with char [A-Z] or [0-9]."
                                        Return False
                                    End If
                            End Select
                        Next
                        If IsDBNull(drArr(0).Item("FirstCharAllowed")) = False Then
                            ' The first character is uppercased and compared as text, so the
                            ' allowed list matches letters in either case.
                            If InStr(drArr(0).Item("FirstCharAllowed").ToString, UCase(Mid(strFldVal, 1, 1)), CompareMethod.Text) <= 0 Then
                                strWrongPattern = "Data can only start with char [" & drArr(0).Item("FirstCharAllowed").ToString & "]."
                                Return False
                            End If
                        End If
                        If IsDBNull(drArr(0).Item("LastCharAllowed")) = False Then
                            If InStr(drArr(0).Item("LastCharAllowed").ToString, UCase(Mid(strFldVal, strFldVal.Length, 1)), CompareMethod.Text) <= 0 Then
                                strWrongPattern = "Data can only end with char [" & drArr(0).Item("LastCharAllowed").ToString & "]."
                                Return False
                            End If
                        End If

                        If IsDBNull(drArr(0).Item("GreaterThan")) = False Then
                            ' Both bounds are inclusive and go through Val, so non-numeric text
                            ' counts as 0. With GreaterThan "1", "abc" fails; with LessThan "10",
                            ' "10" passes and "10.5" fails.
                            If Val(strFldVal) < Val(drArr(0).Item("GreaterThan").ToString) Then
                                strWrongPattern = "Data should be greater than equal to " & drArr(0).Item("GreaterThan").ToString
                                Return False
                            End If
                        End If

                        If IsDBNull(drArr(0).Item("LessThan")) = False Then
                            If Val(strFldVal) > Val(drArr(0).Item("LessThan").ToString) Then
                                strWrongPattern = "Data should be less than equal to " & drArr(0).Item("LessThan").ToString
                                Return False
                            End If
                        End If

                        If drArr(0).Item("Pattern").ToString = "" Then
                            Return True
                        End If

                        Dim strRegEx As String = drArr(0).Item("Pattern").ToString
                        If strRegEx = "" Then Return True
                        ' Regex.Match returns the first match anywhere in the text, so the next
                        ' line also requires that match to equal the whole value. "[0-9]+" rejects
                        ' "12a" because the match is "12", and "a|ab" rejects "ab" because the
                        ' first match is "a".
                        Dim regMatch As Match = Regex.Match(strFldVal, strRegEx)
                        Dim gotMatch As Boolean = regMatch.Success
                        ' In this single-line If, the statements after the colon belong to the
                        ' inner Else If. gotMatch is therefore cleared only when the match falls
                        ' short of the whole value, and a full match leaves strWrongPattern empty.
                        If Not gotMatch Then strWrongPattern = drArr(0).Item("ErrMessages").ToString Else If regMatch.Value <> strFldVal Then strWrongPattern = drArr(0).Item("ErrMessages").ToString : gotMatch = (regMatch.Value = strFldVal)
                        Return gotMatch

                    End If
                Else
                    ' After the message the method does not return; it falls through to the MaxVal
                    ' and FractionDigit checks.
                    MessageBox.Show("Validate Fixed Sheet :- PatternId not present", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            ElseIf EnumId <> "" Then
                drArr = dsDll.Tables("Enum").Select("EnumId ='" & EnumId & "'")
                If drArr.Length > 0 Then
                    strWrongPattern = ""
                    ' Each Enum row with this EnumId holds one allowed value in EnumVal, and the
                    ' value must equal one of them.
                    For intCount As Integer = 0 To drArr.Length - 1
                        If strFldVal = drArr(intCount).Item("EnumVal").ToString Then
                            Return True
                        End If
                    Next
                    drEnumArr = dsDll.Tables("EnumErrorMsg").Select("EnumId ='" & EnumId & "'")
                    If drEnumArr.Length > 0 Then
                        strWrongPattern = drEnumArr(0).Item("ErrMessages").ToString()
                    End If
                    Return False
                Else
                    MessageBox.Show("Validate Fixed Sheet :- EnumId not present", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            ' This failure sets no message of its own, and strWrongPattern is empty at this point
            ' because ValidateData cleared it.
            If MaxVal <> "" Then
                If strExlValue.Length > Val(MaxVal) Then
                    Return False
                End If
            End If
            ' MaxVal counts the decimal point, so the whole-number digits allowed are MaxVal -
            ' (FractionDigit + 1). With MaxVal "10" and FractionDigit "2", that is 7. "1234567.89"
            ' passes. "12345678.9" fails because its dot is at position 9, leaving 8 digits before
            ' it. "1234.567" fails on 3 decimals, and "12345678" fails on length. A leading "-"
            ' counts as a digit.
            If FractionDigit <> "" Then
                If InStr(strFldVal, ".") > 0 Then
                    If InStr(strFldVal, ".") - 1 > Val(MaxVal) - (Val(FractionDigit) + 1) Then
                        strWrongPattern = "Invalid figure.(No. of digits allowed = " & Val(MaxVal) - (Val(FractionDigit) + 1) & " and No. of decimals allowed = " & Val(FractionDigit) & " )"
                        Return False
                    ElseIf Mid(strFldVal, InStr(strFldVal, ".") + 1).Length > Val(FractionDigit) Then
                        strWrongPattern = "Invalid figure.(No. of digits allowed = " & Val(MaxVal) - (Val(FractionDigit) + 1) & " and No. of decimals allowed = " & Val(FractionDigit) & " )"
                        Return False
                    End If
                Else
                    If strFldVal.Length > Val(MaxVal) - (Val(FractionDigit) + 1) Then
                        strWrongPattern = "Invalid figure.(No. of digits allowed = " & Val(MaxVal) - (Val(FractionDigit) + 1) & " and No. of decimals allowed = " & Val(FractionDigit) & " )"
                        Return False
                    End If
                End If
            End If
            Return True
        End If
    End Function
    ''' <summary>
    ''' strWrongPattern is cleared first and never set here, so a False result carries no message
    ''' until the caller fills one in. MinVal and MaxVal below are not parameters of this function;
    ''' they resolve to members of the form, not to ValidateFld's arguments of the same names.
    ''' </summary>
    Private Function ValidateData(ByRef StrbaseVal As String, ByVal strDatatype As String, ByVal PatternId As String, Optional ByVal MaxLen As String = "") As Boolean
#Region "Comments"
        'Validate data against datatype, minvalue and maxvalue
#End Region
        Dim strTemp, strDate As String
        Dim datDate As DateTime
        Dim strLongVal, strULVal, strInteger As String
        Dim strUIVal As String

        strWrongPattern = ""
        Select Case UCase(strDatatype)
            Case "DATE"
                strDate = StrbaseVal
                If Not IsDate(strDate) Then
                    Return False
                End If
                strTemp = StrbaseVal
                ' A bound that is not a valid date is ignored; both bounds are inclusive.
                If IsDate(MinVal) Then
                    If CDate(MinVal) > CDate(strTemp) Then
                        Return False
                    End If
                End If
                If IsDate(MaxVal) Then
                    If CDate(MaxVal) < CDate(strTemp) Then
                        Return False
                    End If
                End If

                datDate = CDate(strDate)
                ' Whatever date format IsDate accepted, the caller's variable gets one form:
                ' year-month-day with two-digit month and day.
                StrbaseVal = datDate.Year & "-" & Format(datDate.Month, "00") & "-" & Format(datDate.Day, "00")
                Return True
            ' Only length is checked against MaxLen; with MaxLen empty, any text passes.
            Case "STRING"
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Case "DECIMAL"
                ' GetCharVerification admits only digits, '.' and '-', with at most one dot;
                ' beyond that, only the length limit applies.
                If GetCharVerification(StrbaseVal, True, ".-", True) = False Then
                    Return False
                End If
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then
                        Return False
                    End If
                End If
                Return True
            Case "DOUBLE"
                ' Unlike DECIMAL, DOUBLE also requires IsNumeric, then applies the form's MinVal
                ' and MaxVal as inclusive numeric bounds, each skipped when empty.
                If GetCharVerification(StrbaseVal, True, ".-", True) = False OrElse Not IsNumeric(StrbaseVal) Then
                    Return False
                End If
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then
                        Return False
                    End If
                End If
                If MinVal <> "" Then
                    If CDbl(StrbaseVal) < Val(MinVal) Then
                        Return False
                    End If
                End If
                If MaxVal <> "" Then
                    If CDbl(StrbaseVal) > Val(MaxVal) Then
                        Return False
                    End If
                End If
                Return True
            Case "LONG"
                strLongVal = StrbaseVal
                If Not IsNumeric(strLongVal) Then
                    Return False
                End If
                ' Only digits and '-' are allowed, so a decimal point already fails here.
                If GetCharVerification(strLongVal, True, "-", True) = False Then
                    Return False
                End If
                If Int(strLongVal) <> Val(strLongVal) Then
                    Return False
                End If
                If InStr(strLongVal, ".", CompareMethod.Text) > 0 Then
                    Return False
                End If
                Return True
            Case "UNSIGNEDLONG"
                strULVal = StrbaseVal
                If Not IsNumeric(strULVal) Then
                    Return False
                End If
                ' An empty extra set leaves only digits, so any sign or decimal point fails before
                ' the numeric tests.
                If GetCharVerification(strULVal, True, "", True) = False Then
                    Return False
                End If
                If Val(strULVal) < 0 Then
                    Return False
                End If
                If Int(strULVal) <> Val(strULVal) Then
                    Return False
                End If
                If InStr(strULVal, ".", CompareMethod.Text) > 0 Then
                    Return False
                End If
                Return True
            ' Handled like STRING: length only.
            Case "NCNAME"
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    Return True
                End If
            Case "INTEGER"
                strInteger = StrbaseVal
                If Not IsNumeric(strInteger) Then
                    Return False
                End If
                ' No character filter applies to INTEGER. Int equals Val only for whole values:
                ' "7" passes and "7.5" fails. "7.0" passes this test, so the dot check that
                ' follows is what rejects it.
                If Int(strInteger) <> Val(strInteger) Then
                    Return False
                End If
                If InStr(strInteger, ".", CompareMethod.Text) > 0 Then
                    Return False
                End If
                If MaxLen <> "" Then
                    If strInteger.Length > Val(MaxLen) Then
                        Return False
                    End If
                End If
                Return True
            Case "FLOAT"
                If GetCharVerification(StrbaseVal, True, ".-", True) = False Then
                    Return False
                Else
                    If MaxLen <> "" Then
                        If StrbaseVal.Length > Val(MaxLen) Then
                            Return False
                        End If
                    End If
                    Return True
                End If

            Case "UNSIGNEDINT"
                strUIVal = StrbaseVal
                If Not IsNumeric(strUIVal) Then
                    Return False
                End If
                ' Int rounds down, so "-0.5" becomes -1 and fails as negative.
                If Int(strUIVal) < 0 Then
                    Return False
                End If
                If Int(strUIVal) <> Val(strUIVal) Then
                    Return False
                End If
                If InStr(strUIVal, ".", CompareMethod.Text) > 0 Then
                    Return False
                End If
                If MaxLen <> "" Then
                    If strUIVal.Length > Val(MaxLen) Then
                        Return False
                    End If
                End If
                Return True


            Case "UNSIGNEDFLOAT"
                ' Length is checked before IsNumeric. The final character check allows only digits
                ' and one dot, so signs or exponent forms that IsNumeric accepts still fail.
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then Return False
                End If
                If Not IsNumeric(StrbaseVal) Then
                    Return False
                End If

                If CDbl(StrbaseVal) < 0 Then
                    Return False
                End If

                If GetCharVerification(StrbaseVal, True, ".", True) = False Then
                    Return False
                End If
                Return True

            ' Same steps as UNSIGNEDFLOAT.
            Case "UNSIGNEDDEC"
                If MaxLen <> "" Then
                    If StrbaseVal.Length > Val(MaxLen) Then Return False
                End If
                If Not IsNumeric(StrbaseVal) Then
                    Return False
                End If

                If CDbl(StrbaseVal) < 0 Then
                    Return False
                End If

                If GetCharVerification(StrbaseVal, True, ".", True) = False Then
                    Return False
                End If
                Return True

            ' Any datatype not listed, including empty, passes unchecked.
            Case Else
                Return True

        End Select
    End Function
    ''' <summary>
    ''' The allowed set is the 52 Latin letters, or the ten digits when blnIsNumeric is set, plus
    ''' strExtraChar. The first character outside it returns False. With blnFloating, a second '.'
    ''' also fails, but a dot passes at all only if strExtraChar contains it. An empty string passes
    ''' because the loop never runs.
    ''' </summary>
    Private Function GetCharVerification(ByVal strData As String, ByVal blnIsNumeric As Boolean, ByVal strExtraChar As String, ByVal blnFloating As Boolean) As Boolean
#Region "Comments"
        'Check whether astring contains allowed Characters
#End Region
        Dim blnFlag As Boolean = True
        Dim blnFoundDot As Boolean = False
        Dim intCtr As Integer = 0
        Dim strValidChar As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        If blnIsNumeric Then strValidChar = "0123456789"
        strValidChar = strValidChar & strExtraChar

        For intCtr = 1 To strData.Length
            ' Text comparison makes the lookup case-insensitive, which matters only for the letter
            ' set.
            If InStr(strValidChar, Mid$(strData, intCtr, 1), CompareMethod.Text) <= 0 Then
                blnFlag = False
                Return blnFlag
            End If
            If blnFloating Then
                If Mid$(strData, intCtr, 1) = "." Then
                    If blnFoundDot = False Then
                        blnFoundDot = True
                    Else
                        blnFlag = False
                        Return blnFlag
                    End If
                End If
            End If
        Next
        Return blnFlag
    End Function


#End Region
End Class
