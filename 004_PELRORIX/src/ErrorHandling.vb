''' <summary>
''' The names the error handlers give to GestError's answer: retry the failing statement
''' (Utilities.ERR_RETRY), go on after it (ERR_IGNORE) or leave (ERR_ABORT). Each group of
''' handlers uses its own set of names for the same three answers.
''' </summary>
Public Module ErrorHandling

    Public Enum ErrAction
        Undefined = Utilities.ERR_ABORT
        [Resume] = Utilities.ERR_RETRY
        ResumeNext = Utilities.ERR_IGNORE
    End Enum

    Public Enum ERROR_ACTION
        ERROR_NO_ACTION = Utilities.ERR_ABORT
        ERROR_RESUME = Utilities.ERR_RETRY
        ERROR_RESUME_NEXT = Utilities.ERR_IGNORE
    End Enum

    Public Enum enumGestError
        EXIT_ = Utilities.ERR_ABORT
        RESUME_ = Utilities.ERR_RETRY
        RESUME_NEXT = Utilities.ERR_IGNORE
    End Enum

    Public Enum HYBERROR_CODE
        eRAISE = Utilities.ERR_ABORT
        eRESUME_LABEL = Utilities.ERR_RETRY
        eRESUME_NEXT = Utilities.ERR_IGNORE
    End Enum

    Public Enum GestCode
        GoExit = Utilities.ERR_ABORT
        GoResume = Utilities.ERR_RETRY
        GoResumeNext = Utilities.ERR_IGNORE
    End Enum

    Public Enum E_EXCEPTION
        EXC_EXIT_FUNCTION = Utilities.ERR_ABORT
        EXC_RESUME = Utilities.ERR_RETRY
        EXC_RESUME_NEXT = Utilities.ERR_IGNORE
    End Enum

    Public Const conEH_Resume As Integer = Utilities.ERR_RETRY
    Public Const conEH_ResumeNext As Integer = Utilities.ERR_IGNORE

    Public Const gnRESUME_EXECUTION As Integer = Utilities.ERR_RETRY
    Public Const gnRESUME_NEXT_STATEMENT As Integer = Utilities.ERR_IGNORE

End Module
