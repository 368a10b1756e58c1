' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: the ADO enums, with ADO's values.

Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
    adOpenKeyset = 1
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockReadOnly = 1
    adLockPessimistic = 2
    adLockOptimistic = 3
    adLockBatchOptimistic = 4
End Enum

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum

Public Enum DataTypeEnum
    adSmallInt = 2
    adInteger = 3
    adSingle = 4
    adDouble = 5
    adBoolean = 11
    adTinyInt = 16
    adBigInt = 20
    adBinary = 128
    adNumeric = 131
    adDBDate = 133
    adDBTime = 134
    adDBTimeStamp = 135
    adVarChar = 200
    adLongVarChar = 201
    adVarWChar = 202
    adLongVarWChar = 203
    adVarBinary = 204
    adLongVarBinary = 205
End Enum

Public Enum ParameterDirectionEnum
    ''' <summary>
    ''' Only the input direction exists in this stub, while ADO also defines output, input-output,
    ''' return-value and unknown directions.
    ''' </summary>
    adParamInput = 1
End Enum

Public Enum StreamTypeEnum
    adTypeBinary = 1
    adTypeText = 2
End Enum

Public Enum SaveOptionsEnum
    adSaveCreateNotExist = 1
    adSaveCreateOverWrite = 2
End Enum

Public Enum CommandTypeEnum
    adCmdText = 1
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Enum EditModeEnum
    adEditNone = 0
    adEditInProgress = 1
    adEditAdd = 2
End Enum

Public Enum SearchDirectionEnum
    adSearchBackward = -1
    adSearchForward = 1
End Enum
