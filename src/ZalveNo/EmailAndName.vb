Namespace ZalveNo
    ''' <summary>
    ''' One value found on a page, with the name found next to it and its kind (the codes of
    ''' SearchEmails and AddListEmailsSub: 0 e-mail, 1 Skype, 2 phone, 3 custom).
    ''' </summary>
    Public Class EmailAndName
        Public Email As String
        Public Name As String
        Public Type As Integer

        Public Sub New(ByVal sEmail As String, ByVal sName As String, ByVal sType As Integer)
            Email = sEmail
            Name = sName
            Type = sType
        End Sub
    End Class

    ''' <summary>
    ''' An address picked for verification and its row index in ListEmailsCacheV2.
    ''' </summary>
    Public Class _EmailToSend
        Public Email As String
        Public Index As Integer
    End Class
End Namespace
