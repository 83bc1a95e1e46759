' Stands in for the enums of the ADODB COM library (ADO), with the values ADO gives them.
Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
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
        adDate = 7
        adBoolean = 11
        adVariant = 12
        adBigInt = 20
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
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

End Namespace

Namespace ADODB

    ''' <summary>The enum members frmInvioTelematico names without their enum, as ADO's type library offers them.</summary>
    Public Module Costanti
        Public Const adOpenDynamic As CursorTypeEnum = CursorTypeEnum.adOpenDynamic
        Public Const adLockOptimistic As LockTypeEnum = LockTypeEnum.adLockOptimistic
    End Module

End Namespace
