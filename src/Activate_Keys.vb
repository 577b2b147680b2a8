' Checks a key against the stored key at the given index, returning "Not_DEMO" on an exact match
' and "DEMO" for any mismatch or out-of-range index.
Partial Public Class Activate_Keys
    Public number_of_keys As Integer = 100000
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds number_of_keys + 1 entries, indices 0 to
    ''' 100000.
    ''' </summary>
    Private arr_valid_key(number_of_keys) As String

    Public Function search_for_key(ByVal key As String, ByVal RandomNumber As Integer) As String
        SetKeys()
        ' An out-of-range index returns DEMO instead of throwing.
        If RandomNumber < 0 OrElse RandomNumber > arr_valid_key.GetUpperBound(0) Then
            Return "DEMO"
        End If
        If arr_valid_key(RandomNumber) = key Then
            Return "Not_DEMO"
        Else
            Return "DEMO"
        End If
    End Function
End Class
