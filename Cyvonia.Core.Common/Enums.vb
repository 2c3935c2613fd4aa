''' <summary>
''' Declares enumerations for case-sensitive or case-insensitive string replacement, email
''' validation outcomes, and job class and job type codes.
''' </summary>
Public Enum StringRepaceMode
    CaseSensitive
    CaseInsensitive
End Enum
Public Enum EValidationStatus
    ''' <summary>
    ''' DefaultValue is 0, so an uninitialized EValidationStatus variable holds it; the members
    ''' after it number upward from 1 in declaration order.
    ''' </summary>
    DefaultValue = 0
    InvalidDomain
    InvalidRecpt
    InvalidSyntax
    ForwardAvlb
    MaybeValid
    Valid
    TryAgain
    TryAnotherServer
    Process421
    InvalidYahoo
    InvalidAOL
    InvalidHotmail
    InvalidMSN
    InvalidErthLink
    AccessDenied
End Enum
Public Enum eJobClass
    Broadcast = 0
    Transactional = 1
    Dynamic = 2
End Enum
Public Enum eJobType
    Fax = 0
    [Email] = 1
    Combo = 2
    [Print] = 3
End Enum
