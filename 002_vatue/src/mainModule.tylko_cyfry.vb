' Builds a string from the characters of tekst that pass the nalezy check against "0123456789".
Partial Module mainModule

    Function tylko_cyfry(ByVal tekst) As Object
        Dim zn As String = ""
        Dim wyn As String = ""
        ' Mid is 1-based, so i runs from 1 to Len; an empty tekst returns "".
        For i = 1 To Len(tekst)
            zn = Mid(tekst, i, 1)
            If nalezy(zn, "0123456789") Then
                wyn += zn
            End If
        Next
        Return wyn
    End Function

End Module
