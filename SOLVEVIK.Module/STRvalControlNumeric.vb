' Keystroke filters for numeric text entry: each shared function takes a key-press event object
' and the current text, and returns True to reject the key or False to accept it. KeyChar is read
' late-bound from the event object. The candidate text is the current text with the key appended,
' so the checks assume typing at the end.
Imports Microsoft.VisualBasic

Public Structure STRvalControlNumeric

    Public Shared Function ControlValueDouble(tmp_e As Object, tmp_Value As String) As Boolean
        ' Backspace (character 8) is always accepted, before any numeric test runs.
        If AscW(tmp_e.KeyChar) = 8 Then
            ControlValueDouble = False
        ElseIf Not Char.IsDigit(tmp_e.KeyChar) AndAlso Not Char.IsControl(tmp_e.KeyChar) AndAlso Not Char.IsPunctuation(tmp_e.KeyChar) OrElse _
            IsNumeric(Replace(tmp_Value & tmp_e.KeyChar, ".", ",")) = False Then
            ' Reached when the key is not a digit, control or punctuation character, or when the
            ' appended text, with dots turned into commas, fails IsNumeric.
            ControlValueDouble = True
        Else
            ControlValueDouble = False
        End If
    End Function

    ''' <summary>
    ''' Also blocks a value that more typing can no longer lift above tmp_RefValue: with reference
    ''' "5", "4." is blocked, while "1" passes on its way to "10".
    ''' </summary>
    Public Shared Function ControlValueDoubleH(tmp_e As Object,
                                               tmp_Value As String,
                                               tmp_RefValue As String) As Boolean

        If AscW(tmp_e.KeyChar) = 8 Then
            ControlValueDoubleH = False
        ElseIf Not Char.IsDigit(tmp_e.KeyChar) AndAlso Not Char.IsControl(tmp_e.KeyChar) AndAlso Not Char.IsPunctuation(tmp_e.KeyChar) OrElse _
            (IsNumeric(Replace(tmp_Value & tmp_e.KeyChar, ".", ",")) = False OrElse _
            IsNumeric(tmp_Value & tmp_e.KeyChar) And InStr(tmp_Value & tmp_e.KeyChar, ".") > 0 AndAlso _
            Int(Convert.ToDouble(tmp_Value & tmp_e.KeyChar)) + 1 <= Convert.ToDouble(tmp_RefValue)) Then
            ' The upper-bound test only runs once the text holds a dot. With reference "5", "5."
            ' gives Int 5 + 1 = 6, which is above 5, so it is accepted.
            ControlValueDoubleH = True
        Else
            ControlValueDoubleH = False
        End If
    End Function

    ''' <summary>
    ''' Rejects punctuation keys and any candidate that is not numeric or is below tmp_RefValue.
    ''' With reference "10", "12" passes and "9" is rejected.
    ''' </summary>
    Public Shared Function ControlValueIntHigual(tmp_e As Object,
                                               tmp_Value As String,
                                               tmp_RefValue As String) As Boolean

        If AscW(tmp_e.KeyChar) = 8 Then
            ControlValueIntHigual = False
        ElseIf Not Char.IsDigit(tmp_e.KeyChar) AndAlso Not Char.IsControl(tmp_e.KeyChar) AndAlso Char.IsPunctuation(tmp_e.KeyChar) OrElse _
            (Not IsNumeric(tmp_Value & tmp_e.KeyChar) OrElse _
            IsNumeric(tmp_Value & tmp_e.KeyChar) And _
            Convert.ToDouble(tmp_Value & tmp_e.KeyChar) < Convert.ToDouble(tmp_RefValue)) Then
            ControlValueIntHigual = True
        Else
            ControlValueIntHigual = False
        End If
    End Function
End Structure
