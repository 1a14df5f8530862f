' Stand-in for ADO (ADODB): the enumerations the program names, with ADO's values.
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    ''' <summary>
    ''' ADO also has adLockPessimistic and adLockBatchOptimistic, which this stub leaves out.
    ''' </summary>
    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockOptimistic = 3
    End Enum

    Public Enum CursorLocationEnum
        adUseServer = 2
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdText = 1
    End Enum

    Public Enum DataTypeEnum
        adEmpty = 0
        adInteger = 3
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum StringFormatEnum
        adClipString = 2
    End Enum

End Namespace
