Option Explicit On
Imports System

''' <summary>
''' Values follow member order from 0, so an unset variable reads as Success; add new members at the
''' end.
''' </summary>
Public Enum DPAPIInitResult
    Success                     ' DPAPI initialized; here ist master password
    DPAPIDisabled               ' DPAPI is not enabled or supported on this platform
    NoRecordFound               ' No record found in DB or error reading it; ask for master password
    MasterPasswordInvalid       ' Master password invalid or empty
    [Error]                     ' Generic error during DPAPI init
End Enum

Public Enum FtpDirectoryFormat
    Unix
    Windows
    Unknown
End Enum
