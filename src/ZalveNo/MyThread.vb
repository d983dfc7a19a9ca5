Imports System.Threading

Namespace ZalveNo
    ''' <summary>
    ''' One running worker: the thread, the URL it works on and the GUID of its queue row. GetID and
    ''' GetThreadGUID both return that GUID. SetStatus keeps the last status text shown for the row.
    ''' </summary>
    Public Class MyThread
        Private _Thread As Thread
        Private _URL As String
        Private _GUID As String
        Private _Status As String = ""

        Public Sub New(ByVal sThread As Thread, ByVal sURL As String, ByVal sGUID As String)
            _Thread = sThread
            _URL = sURL
            _GUID = sGUID
        End Sub

        Public ReadOnly Property GetURL As String
            Get
                Return If(_URL, "")
            End Get
        End Property

        Public ReadOnly Property GetID As String
            Get
                Return _GUID
            End Get
        End Property

        Public ReadOnly Property GetThreadGUID As String
            Get
                Return _GUID
            End Get
        End Property

        Public ReadOnly Property GetLastStatus As String
            Get
                Return If(_Status, "")
            End Get
        End Property

        Public WriteOnly Property SetStatus As String
            Set(value As String)
                _Status = value
            End Set
        End Property

        ''' <summary>
        ''' Aborts the worker thread; a thread that has already ended, or a runtime that refuses
        ''' Abort, is ignored.
        ''' </summary>
        Public Sub AbortThread()
            Try
                If _Thread IsNot Nothing AndAlso _Thread.IsAlive Then _Thread.Abort()
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace
