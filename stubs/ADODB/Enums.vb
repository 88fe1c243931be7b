' Stand-in for ADODB (COM, absent under Mono): the enums the programs use, with ADO's values.

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum

Public Enum CursorTypeEnum
    adOpenUnspecified = -1
    adOpenForwardOnly = 0
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
    adLockReadOnly = 1
End Enum

Public Enum CommandTypeEnum
    adCmdText = 1
    adCmdUnknown = 8
End Enum

Public Enum DataTypeEnum
    adEmpty = 0
    adVarWChar = 202
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum
