'------------------------------------------------------------------------------
' Strongly typed access to the email extractor's resources (My Project\Resources.resx).
' Each string is a text file in ..\Resources, kept with CRLF line ends.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>HTML body of the default sender template.</summary>
        Friend ReadOnly Property DefaultEmail() As String
            Get
                Return ResourceManager.GetString("DefaultEmail")
            End Get
        End Property

        ''' <summary>Verifier blacklist, one entry a line.</summary>
        Friend ReadOnly Property VeriferBlackList() As String
            Get
                Return ResourceManager.GetString("VeriferBlackList")
            End Get
        End Property

        ''' <summary>Verifier whitelist, one entry a line.</summary>
        Friend ReadOnly Property VerifierWhiteList() As String
            Get
                Return ResourceManager.GetString("VerifierWhiteList")
            End Get
        End Property

        ''' <summary>ContryID;AreaCode;MobilePrefix;LandscapePrefix lines; the first line is a header.</summary>
        Friend ReadOnly Property phone_codes() As String
            Get
                Return ResourceManager.GetString("phone_codes")
            End Get
        End Property

        ''' <summary>ID;CountryName;EngineName;URL lines, URL with {KEY} and {START}.</summary>
        Friend ReadOnly Property search_country() As String
            Get
                Return ResourceManager.GetString("search_country")
            End Get
        End Property

    End Module
End Namespace
