''' <summary>
''' Binds Visual Basic names to exports of the native sevLock.dll through Declare statements,
''' grouped into start-up, registration, removal and key-generation calls, plus two enumerations
''' used as argument and result types. Each Alias string, not the Visual Basic name, picks the
''' export, so the sevLock_ prefix only keeps these names apart inside the program. The module keeps
''' no state of its own. A caller reads the most recent error as an eErrorCode through
''' sevLock_LastErrorCode.
''' </summary>
Module modLock


#Region "Declarations"
    ' Enumerations

    Public Enum eUserData
        ''' <summary>
        ''' UserName is pinned to 0, so the following members count up from it: UserCompany 1,
        ''' UserAddress 2, UserPostalcode 3, UserCity 4 and UserOtherInfo 5.
        ''' </summary>
        UserName = 0
        UserCompany
        UserAddress
        UserPostalcode
        UserCity
        UserOtherInfo
        ''' <summary>
        ''' UserContact reuses value 2, so it and UserAddress pass the same number to the DLL and
        ''' cannot be told apart once converted.
        ''' </summary>
        UserContact = UserAddress
        ''' <summary>
        ''' UserKey jumps to 9, which leaves 6 to 8 without a name in this enum.
        ''' </summary>
        UserKey = 9
    End Enum

    Public Enum eErrorCode
        ''' <summary>
        ''' Unassigned members count from 0, so ErrorCode_None is 0 and ErrorCode_BadIndex is 12.
        ''' Reordering these members shifts every later value that results from the DLL are compared
        ''' against.
        ''' </summary>
        ErrorCode_None
        ErrorCode_NoDevLicense
        ErrorCode_NoInit
        ErrorCode_NoAppID
        ErrorCode_MissingUserData
        ErrorCode_SaveReg
        ErrorCode_DeleteReg
        ErrorCode_WrongDate
        ErrorCode_RestartExceeded
        ErrorCode_InvalidFile
        ErrorCode_NoUserData
        ErrorCode_DeleteFile
        ErrorCode_BadIndex
        ''' <summary>
        ''' ErrorCode_Unknown is fixed at 99, which leaves 13 to 98 without a name.
        ''' </summary>
        ErrorCode_Unknown = 99
    End Enum

    ' Start Up

    Public Declare Function sevLock_Init Lib "sevLock.dll" Alias "Init" (ByVal sUserName As String, ByVal sOrganization As String, ByVal sLicenseKey As String) As Integer
    Public Declare Function sevLock_VerifyDLL Lib "sevLock.dll" Alias "VerifyDLL" () As String
    Public Declare Function sevLock_SetDataFile Lib "sevLock.dll" Alias "SetDataFile" (ByVal sFilename As String) As Integer
    Public Declare Function sevLock_StartUp Lib "sevLock.dll" Alias "StartUp" (ByVal sAppID As String) As Integer
    Public Declare Function sevLock_AppID Lib "sevLock.dll" Alias "AppID" () As String
    Public Declare Function sevLock_InstallDate Lib "sevLock.dll" Alias "InstallDate" () As String
    Public Declare Function sevLock_StartedCount Lib "sevLock.dll" Alias "StartedCount" () As Integer
    Public Declare Function sevLock_DaysUsed Lib "sevLock.dll" Alias "DaysUsed" () As Integer
    Public Declare Function sevLock_LastRunDate Lib "sevLock.dll" Alias "LastRunDate" () As String

    ' Registration

    Public Declare Function sevLock_IsRegistered Lib "sevLock.dll" Alias "IsRegistered" () As Integer
    Public Declare Function sevLock_HasExpired Lib "sevLock.dll" Alias "HasExpired" () As Integer
    Public Declare Function sevLock_SetExpired Lib "sevLock.dll" Alias "SetExpired" (ByVal nExpired As Integer) As Integer
    Public Declare Function sevLock_GetUserCounter Lib "sevLock.dll" Alias "GetUserCounter" (ByVal Index As Integer) As Integer
    Public Declare Function sevLock_IncUserCounter Lib "sevLock.dll" Alias "IncUserCounter" (ByVal Index As Integer) As Integer
    ''' <summary>
    ''' nData goes across as the enum's underlying Integer, so passing UserContact is the same call
    ''' as passing UserAddress.
    ''' </summary>
    Public Declare Function sevLock_GetUserData Lib "sevLock.dll" Alias "GetUserData" (ByVal nData As eUserData) As String
    Public Declare Function sevLock_SetUserData Lib "sevLock.dll" Alias "SetUserData" (ByVal nData As eUserData, ByVal sData As String) As Integer
    ''' <summary>
    ''' The native result is taken as eErrorCode without any check, so a value not listed in the
    ''' enum arrives as a bare number.
    ''' </summary>
    Public Declare Function sevLock_LastErrorCode Lib "sevLock.dll" Alias "LastErrorCode" () As eErrorCode
    Public Declare Function sevLock_Version Lib "sevLock.dll" Alias "Version" () As String
    Public Declare Function sevLock_CheckKey Lib "sevLock.dll" Alias "CheckKey" (ByVal sKey As String) As Integer
    Public Declare Function sevLock_SaveUserData Lib "sevLock.dll" Alias "SaveUserData" () As Integer
    ''' <summary>
    ''' The delete flag crosses as a 32-bit Integer rather than a marshalled Boolean.
    ''' </summary>
    Public Declare Function sevLock_ReadKeyFile Lib "sevLock.dll" Alias "ReadKeyFile" (ByVal sFile As String, ByVal bDeleteFile As Integer) As Integer
    Public Declare Function sevLock_WriteKeyFile Lib "sevLock.dll" Alias "WriteKeyFile" (ByVal sFile As String) As Integer
    Public Declare Sub sevLock_ReadUserData Lib "sevLock.dll" Alias "ReadUserData" ()

    ' Remove Functions
    Public Declare Function sevLock_RemoveData Lib "sevLock.dll" Alias "RemoveData" (ByVal nOption As Integer) As Integer
    Public Declare Function sevLock_ResetData Lib "sevLock.dll" Alias "ResetData" (ByVal nData As Integer, ByVal nMaxRestart As Integer) As Integer
    Public Declare Function sevLock_ResetUserCounter Lib "sevLock.dll" Alias "ResetUserCounter" (ByVal Index As Integer) As Integer

    ' Key Generator Functions
    Public Declare Function sevLock_CreateNewKey Lib "sevLock.dll" Alias "CreateNewKey" (ByVal sAppID As String) As String
    Public Declare Function sevLock_EnumMacAddresses Lib "sevLock.dll" Alias "EnumMacAddresses" () As Integer
    Public Declare Function sevLock_MacAddress Lib "sevLock.dll" Alias "MacAddress" (ByVal nIndex As Integer) As String
    Public Declare Function sevLock_MacAdapter Lib "sevLock.dll" Alias "MacAdapter" (ByVal nIndex As Integer) As String
    ''' <summary>
    ''' The export is named VolumeSerialNumber, and only the Alias binds it. Renaming
    ''' sevLock_VolumeID leaves the binding unchanged, while editing the Alias string points the
    ''' call at a different export.
    ''' </summary>
    Public Declare Function sevLock_VolumeID Lib "sevLock.dll" Alias "VolumeSerialNumber" (ByVal sDriveLetter As String) As String

#End Region

End Module
