Partial Public Class glowna
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private sciezka_do_pliku As String

    Public Function tylko_cyfry(ByVal ccc)
        Dim zn As String = ""
        Dim wyn As String = ""
        ' Mid counts from 1, so the loop runs from 1 to Len; an empty or Nothing value skips the
        ' loop and returns "".
        For i = 1 To Len(ccc)
            zn = Mid(ccc, i, 1)
            If nalezy(zn, "0123456789") Then
                wyn = wyn + zn
            End If
        Next
        Return wyn
    End Function

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim res As DialogResult
        res = OpenFileDialog1.ShowDialog
        ' On Cancel, the remembered path and the text box keep their previous values.
        If res = Windows.Forms.DialogResult.OK Then
            Dim file As String = OpenFileDialog1.FileName
            Try
                TextBox1.Text = file
                sciezka_do_pliku = file
            Catch Exception As Exception
                Me.Text = "Error"
            End Try
        End If
    End Sub

End Class
