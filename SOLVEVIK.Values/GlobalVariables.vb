''' <summary>
''' The unit a form shows each quantity in, and the conversions between it and the units the
''' calculation works in (a unit value is internal * CoefToMultiple + CoefToAdd).
''' </summary>
Public Module GlobalVariables

    Public Class Un
        Public Property IdUn As Short
        Public Property IdUnType As Short
        Public Property CoefToMultiple As Double = 1
        Public Property CoefToAdd As Double = 0
    End Class

    ''' <summary>Key: FORMNAME & " " & IdUnType.</summary>
    Public UnDic As New Dictionary(Of String, Un)

    Public Function Temperature(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    Public Function AtmPress(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    Public Function Flow(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    Public Function Pressure(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    Public Function Power(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    Public Function Altitude(value As Object, IdUnType As Short, IdUn As Short, Optional selUn As Un = Nothing, Optional fromForm As String = Nothing, Optional toForm As String = Nothing) As Decimal
        Return Convert(value, IdUnType, selUn, fromForm, toForm)
    End Function

    ''' <summary>
    ''' From a form's unit to the internal one (fromForm), from the internal unit to a form's
    ''' (toForm) or to the given unit (selUn). A form without a unit for the type keeps the value.
    ''' </summary>
    Private Function Convert(value As Object, IdUnType As Short, selUn As Un, fromForm As String, toForm As String) As Decimal
        Dim v As Double = If(IsDBNull(value) OrElse value Is Nothing OrElse value.ToString.Trim = "", 0, System.Convert.ToDouble(value))
        If fromForm IsNot Nothing Then
            Dim u As Un = FormUn(fromForm, IdUnType)
            If u IsNot Nothing Then v = (v - u.CoefToAdd) / u.CoefToMultiple
        End If
        If toForm IsNot Nothing Then selUn = FormUn(toForm, IdUnType)
        If selUn IsNot Nothing Then v = v * selUn.CoefToMultiple + selUn.CoefToAdd
        Return System.Convert.ToDecimal(v)
    End Function

    Private Function FormUn(formName As String, IdUnType As Short) As Un
        Dim u As Un = Nothing
        UnDic.TryGetValue(formName.ToUpper & " " & IdUnType, u)
        Return u
    End Function

End Module
