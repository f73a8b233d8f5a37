Namespace STSPrint
''' <summary>
''' Print state kept between prints, and the status codes LoadTestList gives each test plan row.
''' </summary>
Public Module MDPrint

    ''' <summary>
    ''' Text of the report's notes page. FrmPrintSetup edits it through FrmNotes and clsPrint prints
    ''' it when the notes page is ticked.
    ''' </summary>
    Public g_PrintNotes As String

    ''' <summary>
    ''' Execution status of a test plan row. The order is that of the images LoadTestList picks.
    ''' </summary>
    Public Enum TEST_STATUS_TYPE
        EXECUTED_ = 0
        NO_EXECUTION_
        PARTIAL_
    End Enum

    ''' <summary>
    ''' Result of a test plan row. The order is that of the images LoadTestList picks.
    ''' </summary>
    Public Enum TEST_RESULT_TYPE
        NOTAVAL_ = 0
        PASS_
        LIMIT_
        FAIL_
    End Enum

End Module
End Namespace
