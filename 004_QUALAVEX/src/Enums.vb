''' <summary>
''' Windows levels kept in GSettings.Compatiblity. CompatOS(level) passes when the stored level is
''' at or below it: the NT family sits at or below WinNT, Windows 9x above it. WOW64 is 1, the
''' level at which DisableWOW turns file-system redirection off; newer NT versions get VISTA, 0.
''' </summary>
Friend Enum Compatiblity
    VISTA = 0
    WOW64 = 1
    WinXP64
    WinXP
    Win2000
    WinNT
    WinME
    Win98
    NotCompatible
End Enum

''' <summary>Win32 TRUSTEE_TYPE (accctrl.h).</summary>
Friend Enum TRUSTEE_TYPE
    TRUSTEE_IS_UNKNOWN
    TRUSTEE_IS_USER
    TRUSTEE_IS_GROUP
    TRUSTEE_IS_DOMAIN
    TRUSTEE_IS_ALIAS
    TRUSTEE_IS_WELL_KNOWN_GROUP
    TRUSTEE_IS_DELETED
    TRUSTEE_IS_INVALID
    TRUSTEE_IS_COMPUTER
End Enum

''' <summary>The CMD values of Dataserver.aspx.</summary>
Friend Enum MessageType
    REGISTER = 0
    COMMANDRESULT = 2
    SRVCINFO = 3
    SCHEDULE = 4
    CONFIG = 6
End Enum

''' <summary>Exit codes sent back as a command's E: 0 is success for Dataserver.</summary>
Friend Enum NATExitCode
    Success = 0
    Failure = 1
End Enum

''' <summary>The autostartupdefs.LType codes.</summary>
Friend Enum AutoStartExec
    UserReg = 1
    HKEY_CURRENT_USER = 2
    HKEY_LOCAL_MACHINE = 3
    FILE_SEARCH = 4
    INIFILE_SEARCH = 5
    REGISTRY_VALUE = 6
End Enum
