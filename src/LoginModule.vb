''' <summary>
''' Declares the login result codes (0 bad credentials, 1 success, 2 other failure), the four steps
''' Step0 to Step3, and LoginRequest, which privately holds one step and two integers; none of these
''' types has any logic.
''' </summary>
Friend Module LoginModule

    Friend Enum LoginResult As Integer
        InvalidUserNamePassword = 0
        OK = 1
        OtherError = 2
    End Enum

    Friend Class LoginRequest
        Private _step As LoginStep
        Private _value1 As Integer
        Private _value2 As Integer
    End Class

    Friend Enum LoginStep As Integer
        Step0 = 0
        Step1 = 1
        Step2 = 2
        Step3 = 3
    End Enum

End Module
