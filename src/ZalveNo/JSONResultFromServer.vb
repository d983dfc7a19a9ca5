Namespace ZalveNo
''' <summary>
''' With no explicit values, the members number 0 to 11 in declaration order. TypeFreeLicense is 0,
''' the value of an unset variable, and TypeTrialLicense is another name for it. Inserting a member
''' would renumber every member after it.
''' </summary>
Public Enum _LicenseType
    TypeFreeLicense
    ProPersonal
    ProBusiness
    TypeLitePersonalLicense
    TypeLiteBusinessLicense
    TypeBlockedKey
    TypeActivatedOnDifferentMachine
    BasicPersonal
    BasicBusiness
    UltimatePersonal
    UltimateBusiness
    TypeUnregistered
    TypeTrialLicense = TypeFreeLicense
End Enum

Public Enum _URLType
    MainPage = 0
    PurchasePage = 1
    SupportPage = 2
End Enum
End Namespace
