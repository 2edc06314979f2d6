Option Explicit On
Option Strict On
''' <summary>
''' Roles are cumulative bit masks, so a role contains the bits of the roles below it. Test with
''' (role And needed) = needed. BetaTester does not include the PowerUser bit 8.
''' </summary>
Public Enum AuthenticationRoles
    NotAuthenticated = 0                '0000000
    Guest = 1                           '0000001
    RegisteredGuest = 1 + 2             '0000011
    Customer = 1 + 2 + 4                '0000111 dec 7
    PowerUser = 1 + 2 + 4 + 8           '0001111 dec 15
    BetaTester = 1 + 2 + 4 + 16         '0010111 dec 23
    AlphaTester = 1 + 2 + 4 + 16 + 32   '0110111 dec 55
    ''' <summary>
    ''' &amp;HFFFFFFFF is -1 as an Integer, so every check passes.
    ''' </summary>
    Administrator = &HFFFFFFFF          'all bits set, dec -1
End Enum

Public Enum CategoryFlags
    None = 0
    ApplicationDefined = 1
    Hidden = 2
End Enum

''' <summary>
''' Values follow declaration order from 0, so inserting a member shifts the ones after it.
''' </summary>
Public Enum CategoryTypes
    ' For TemplateFolderCatTypes you cannot go higher than 255
    ' enums added to the TemplateFolderCatTypes correspond to the
    ' DIRECTORY names of the items...
    TemplateFolders
    QuestionFolders
    SelectionFolders
End Enum

Public Enum DataShareTypes
    Unspecified
    Demographics
    Documentation
    Treatment
    Images
    Appointments
End Enum

''' <summary>
''' Powers of two, so operations can be combined with Or.
''' </summary>
Public Enum CRUD_OPS
    None = 0
    Create = 1
    Read = 2
    Update = 4
    Delete = 8
End Enum
