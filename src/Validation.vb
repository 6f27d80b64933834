Module Validation

    Public Enum ValidationType
        Only_Numbers
    End Enum

    ''' <summary>
    ''' Only_Numbers lets digits and control keys such as Backspace into the box and refuses any
    ''' other character.
    ''' </summary>
    Public Sub AssignValidation(ByVal CTRL As TextBox, ByVal Validation_Type As ValidationType)
        If Validation_Type = ValidationType.Only_Numbers Then
            AddHandler CTRL.KeyPress, AddressOf Number_KeyPress
        End If
    End Sub

    Private Sub Number_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Module
