''' <summary>
''' Reads feet-and-inches text: the forms ImperialToString writes (9' 10.1"), every prefix typed on
''' the way to them (32', 32' 9, 32' 9.5) and inches alone with their mark (6"). A plain number is
''' not imperial; it stays in the box's current units.
''' </summary>
Public Class ImperialClass

    Public IsImperial As Boolean

    ''' <summary>
    ''' Length in decimal feet, feet + inches / 12: 32' 6" gives 32.5.
    ''' </summary>
    Public feet_total As Double

    Public Sub New(ByVal text As String)
        Dim m As System.Text.RegularExpressions.Match

        ' Group 1 is feet and group 2 the inches after them; group 3 is inches alone.
        m = System.Text.RegularExpressions.Regex.Match(text, "^\s*(?:(\d+\.?\d*)\s*'\s*(?:(\d+\.?\d*)\s*""?)?|(\d+\.?\d*)\s*"")\s*$")
        IsImperial = m.Success
        If IsImperial Then
            feet_total = Val(m.Groups(1).Value) + (Val(m.Groups(2).Value) + Val(m.Groups(3).Value)) / 12
        End If
    End Sub
End Class
