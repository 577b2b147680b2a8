Partial Public Class Activate_Keys

    ''' <summary>
    ''' The licence key table is the maker's and is not part of this source, so it holds no key.
    ''' Every slot gets a lone surrogate, which no decoded answer can hold; an unset slot would be
    ''' Nothing, and Nothing = "" is True in VB, which would let an empty answer pass.
    ''' </summary>
    Private Sub SetKeys()
        For i As Integer = 0 To arr_valid_key.GetUpperBound(0)
            arr_valid_key(i) = ChrW(&HD800)
        Next
    End Sub
End Class
