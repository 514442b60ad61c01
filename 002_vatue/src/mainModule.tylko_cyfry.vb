Partial Module mainModule

    Function tylko_cyfry(ByVal ccc) As Object
        Dim ss As String = ""
        Dim ltr As String = ""
        ' Mid is 1-based; Nothing or empty input returns an empty string.
        For i = 1 To Len(ccc)
            ss = Mid(ccc, i, 1)
            If nalezy(ss, "0123456789") Then
                ltr += ss
            End If
        Next
        Return ltr
    End Function

End Module
