Option Compare Text
Option Strict On
Option Explicit On



Public Module Resources

    Public PhaseNotation() As String
    Private PhaseNotationRST() As String = New String() {"R", "S", "T"}
    Private PhaseNotationABC() As String = New String() {"A", "B", "C"}
    Private PhaseNotationRYB() As String = New String() {"R", "Y", "B"}
    Private PhaseNotationUVW() As String = New String() {"U", "V", "W"}

    Public Sub InitializeResources()
        InitializeSWResources(IniMngr.g_EnvironmentPref.SW_PhaseNotation)
    End Sub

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
