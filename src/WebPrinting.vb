Module WebPrinting

    ''' <summary>
    ''' Cleans search text that callers splice into a DataView filter such as
    ''' "name like '%" &amp; text &amp; "%'". The quote would end the string, brackets are the
    ''' filter's escape characters and % and * are its wildcards, so all of them are dropped.
    ''' </summary>
    Public Function RemoveSpecialCharacter(str As String) As String
        Dim invalidchars() As Char = "'""[]%*".ToCharArray()
        Dim iobj As New System.Text.StringBuilder()
        For Each c As Char In str
            If Array.IndexOf(invalidchars, c) = -1 Then iobj.Append(c)
        Next
        Return iobj.ToString()
    End Function

End Module
