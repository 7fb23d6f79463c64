''' <summary>
''' A WebClient whose requests give up after the time-out, in milliseconds, that it is made with.
''' </summary>
Public Class myWebClient
    Inherits Net.WebClient

    Private timeOut_ As Integer

    Public Sub New(ByVal timeOut As Integer)
        timeOut_ = timeOut
    End Sub

    Protected Overrides Function GetWebRequest(ByVal address As Uri) As Net.WebRequest
        Dim request As Net.WebRequest = MyBase.GetWebRequest(address)
        request.Timeout = timeOut_
        Return request
    End Function
End Class
