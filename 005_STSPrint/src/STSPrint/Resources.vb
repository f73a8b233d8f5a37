' Holds the three phase labels for display, chosen from four fixed sets according to the
' configured phase notation. InitializeResources passes the notation from g_EnvironmentPref to
' InitializeSWResources, which points PhaseNotation at the matching set. Until then, PhaseNotation
' is Nothing.
Namespace STSPrint
Public Module Resources
    'Resources:
    ''' <summary>
    ''' Resource that represents phase notation, will point the adequate resource based on SW Info
    ''' </summary>
    Public PhaseNotation() As String

    Private PhaseNotationRST() As String = {"R", "S", "T"}
    Private PhaseNotationABC() As String = {"A", "B", "C"}
    Private PhaseNotationRYB() As String = {"R", "Y", "B"}
    Private PhaseNotationUVW() As String = {"U", "V", "W"}

    Public Sub InitializeResources()
        InitializeSWResources(g_EnvironmentPref.SW_PhaseNotation)
    End Sub

    ''' <summary>
    ''' A notation outside these four cases leaves PhaseNotation unchanged.
    ''' </summary>
    Public Sub InitializeSWResources(ByVal notation As CommonEnums.SWINFO_PHASE_NOTATION)
        Select Case notation
            Case CommonEnums.SWINFO_PHASE_NOTATION.ABC_
                PhaseNotation = PhaseNotationABC
            Case CommonEnums.SWINFO_PHASE_NOTATION.RST_
                PhaseNotation = PhaseNotationRST
            Case CommonEnums.SWINFO_PHASE_NOTATION.RYB_
                PhaseNotation = PhaseNotationRYB
            Case CommonEnums.SWINFO_PHASE_NOTATION.UVW_
                PhaseNotation = PhaseNotationUVW
        End Select
    End Sub
 
End Module
End Namespace
