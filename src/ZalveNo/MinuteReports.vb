Namespace ZalveNo
    ''' <summary>
    ''' Per-minute counts of found e-mails and processed URLs for the chart. Each AddMinuteReport
    ''' appends one point; ReportIDs numbers the points 1, 2, 3 ... GetData can be replaced as a
    ''' whole when a project is loaded.
    ''' </summary>
    Public Class MinuteReports
        Private _Data As _MinuteReport

        Public Sub New()
            _Data.ReportEmails = New Integer() {}
            _Data.ReportUrls = New Integer() {}
            _Data.ReportIDs = New Integer() {}
        End Sub

        Public Sub AddMinuteReport(ByVal EmailsFound As Integer, ByVal UrlsFound As Integer)
            SyncLock Me
                Dim n As Integer = _Data.ReportIDs.Length
                ReDim Preserve _Data.ReportEmails(n)
                ReDim Preserve _Data.ReportUrls(n)
                ReDim Preserve _Data.ReportIDs(n)
                _Data.ReportEmails(n) = EmailsFound
                _Data.ReportUrls(n) = UrlsFound
                _Data.ReportIDs(n) = n + 1
            End SyncLock
        End Sub

        Public Property GetData As _MinuteReport
            Get
                Return _Data
            End Get
            Set(value As _MinuteReport)
                _Data = value
                If _Data.ReportEmails Is Nothing Then _Data.ReportEmails = New Integer() {}
                If _Data.ReportUrls Is Nothing Then _Data.ReportUrls = New Integer() {}
                If _Data.ReportIDs Is Nothing Then _Data.ReportIDs = New Integer() {}
            End Set
        End Property
    End Class
End Namespace
