''' <summary>
''' The pin column's cell. The pin column holds the text "True" or "False", and Mono's check box
''' cell paints and toggles only Boolean values, so this cell hands it the text as a Boolean.
''' </summary>
Public Class PinCheckBoxCell
    Inherits DataGridViewCheckBoxCell

    Protected Overrides Function GetValue(ByVal rowIndex As Integer) As Object
        Dim value As Object = MyBase.GetValue(rowIndex)
        If TypeOf value Is String Then
            Return String.Equals(value, "True", StringComparison.OrdinalIgnoreCase)
        End If
        Return value
    End Function
End Class
