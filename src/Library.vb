Module Library

    Private rnd As New Random()

    ''' <summary>
    ''' Random letters and digits, used as the name of a receipt print job.
    ''' </summary>
    Public Function RandomString(length As Integer) As String
        Const chars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 1 To length
            sb.Append(chars(rnd.Next(chars.Length)))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Encodes the image in the given format and returns it as Base64 text.
    ''' </summary>
    Public Function ImageToBase64(img As Image, format As Imaging.ImageFormat) As String
        Using ms As New IO.MemoryStream()
            img.Save(ms, format)
            Return Convert.ToBase64String(ms.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' A WebClient for report downloads, which can take long to build on the server: the request
    ''' and the reading of the reply may each take up to 10 minutes instead of the defaults.
    ''' </summary>
    Public Class BigWebClient
        Inherits Net.WebClient

        Protected Overrides Function GetWebRequest(address As Uri) As Net.WebRequest
            Dim request As Net.WebRequest = MyBase.GetWebRequest(address)
            request.Timeout = 600000
            Dim http As Net.HttpWebRequest = TryCast(request, Net.HttpWebRequest)
            If http IsNot Nothing Then http.ReadWriteTimeout = 600000
            Return request
        End Function
    End Class

End Module
