' Read-only accessors that expose the selection form's state: the motor type text, or Nothing
' while no item is selected, and four dictionaries split by value type. All of them are returned
' as Object, so callers must cast them.
Partial Public Class FRMselection
    Inherits System.Windows.Forms.Form

    Public ReadOnly Property Get_motorType() As Object
        Get
            ' An index of -1 means no item is selected; returning Nothing lets callers tell that
            ' apart from empty text.
            If CBmotorType.SelectedIndex = -1 Then
                Get_motorType = Nothing
            Else
                Get_motorType = CBmotorType.Text
            End If
        End Get
    End Property

    Public ReadOnly Property Get_Dictionary_Int16_Value() As Object
        Get
            Get_Dictionary_Int16_Value = Dictionary_Int16
        End Get
    End Property
    Public ReadOnly Property Get_Dictionary_String_Value() As Object
        Get
            Get_Dictionary_String_Value = Dictionary_String
        End Get
    End Property
    Public ReadOnly Property Get_Dictionary_Decimal_Value() As Object
        Get
            Get_Dictionary_Decimal_Value = Dictionary_Decimal
        End Get
    End Property
    Public ReadOnly Property Get_Dictionary_Double_Value() As Object
        Get
            Get_Dictionary_Double_Value = Dictionary_Double
        End Get
    End Property
End Class
