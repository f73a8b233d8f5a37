Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Xml.Serialization
Imports STSPrint.structures
Imports STSPrint.CommonEnums
Imports STSPrint.ErrorEnums
Imports STSPrint.MD_STSPRO

''' <summary>
''' The result database of one test object (headers, test plan rows and the results of every test
''' module), kept by the result windows and saved/loaded as XML (.sts files).
''' </summary>
Namespace STSPrint
Public Module MDDatabase

    Public Const RSLT_DB_VER As Integer = 1

    Public Enum OLTCGraphTypes
        Up
        Down
    End Enum

    Public Enum TestType
        Standard = 0
        BushingCTs
    End Enum

    Public Structure struct_TestProtocol
        Dim testType_ As TestType
    End Structure

    Public Structure st_FileHeader
        Dim FileName As String
        Dim FileDate As String
        Dim FileIdx As Integer
        Dim FileLength As Integer
        Dim FileVersion As Integer
        Dim FileSelected As Boolean
        Dim ReadOnly_ As Boolean
    End Structure

#Region "Plant tree (.stb)"
    Public Class structDatabaseTree
        Public Substations() As structSubstation
    End Class

    Public Class structSubstation
        Public SubstationName As String
        Public Lines() As structLine
    End Class

    Public Class structLine
        Public LineName As String
        Public HeadersCB() As structHeader
        Public HeadersCT() As structHeader
        Public HeadersVT() As structHeader
        Public HeadersPT() As structHeader
        Public HeadersGG() As structHeader
    End Class

    Public Class structHeader
        Public HeaderName As String
        Public Dates() As structDate
    End Class

    Public Class structDate
        Public DateResult As String
        Public FileNames() As String
    End Class
#End Region

    <XmlRoot("STS_RESULT_DB")> Public Class structDatabase
        Public FileHeader As st_FileHeader
        Public Identity As String
        Public SwInfo As struct_SWInfo
        Public HwInfo As struct_HWINFO
        Public HwDiag As struct_HWDIAG
        Public TestProtocol As struct_TestProtocol

        Public CT_Header() As struct_CT_HEADER
        Public VT_Header() As struct_VT_HEADER
        Public PT_Header() As struct_PT_HEADER
        Public CB_Header() As struct_CB_HEADER
        Public GG_Header() As struct_GG_HEADER
        Public CT_TestPlan() As struct_Testplan
        Public VT_TestPlan() As struct_Testplan
        Public PT_TestPlan() As struct_Testplan
        Public CB_TestPlan() As struct_Testplan
        Public GG_TestPlan() As struct_Testplan
        Public Man_Measure() As struct_MANMEASURE
        Public Resistance() As struct_RESISTANCE
        Public TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public REACTOR_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public CT_Man_Measure() As struct_MANMEASURE
        Public CT_RatioI() As struct_CT_RATIOI
        Public CT_BurdenSS() As struct_CT_BURDEN
        Public CT_Excitation() As struct_CT_EXCITATION
        Public CT_Winding() As struct_CT_WINDING
        Public CT_Withstand() As struct_CT_WITHSTAND
        Public CT_Polarity() As struct_POLARITY
        Public CT_RatioV() As struct_CT_RATIOV
        Public CT_Rogowski() As struct_CT_ROGOWSKI
        Public CT_LowPower() As struct_CT_LOWPOWER
        Public CT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public CT_IEC9() As struct_CT_IEC9
        Public CT_ALF() As struct_CT_ALF
        Public VT_Man_Measure() As struct_MANMEASURE
        Public VT_Ratio() As struct_VT_RATIO
        Public VT_Burden() As struct_VT_BURDEN
        Public VT_RatioElec() As struct_VT_RATIO
        Public VT_Withstand() As struct_CT_WITHSTAND
        Public VT_Polarity() As struct_POLARITY
        Public VT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public VT_IEC9() As struct_VT_IEC9
        Public PT_Man_Measure() As struct_MANMEASURE
        Public PT_RatioTap() As struct_PT_RATIO
        Public PT_Winding() As struct_CT_WINDING
        Public PT_WindingAuto() As struct_PT_WINDINGAUTO
        Public PT_Withstand() As struct_CT_WITHSTAND
        Public PT_ShortZ() As struct_PT_SHORTZ
        Public PT_NoLoadI() As struct_PT_NOLOADI
        Public PT_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public PT_VectorGroup() As struct_PT_VECTORGROUP
        Public PT_Demagnetizer() As struct_PT_DEMAGNETIZER
        Public PT_MagneticUnbalance() As struct_PT_MAGNETICUNBALANCE
        Public CB_Man_Measure() As struct_MANMEASURE
        Public CB_Resistance() As struct_RESISTANCE
        Public CB_TAN_DELTAAUTO() As struct_TANDELTAAUTO
        Public GG_Man_Measure() As struct_MANMEASURE
        Public GG_Resistance() As struct_RESISTANCE
        Public GG_EarthResistance() As struct_GGEARTH_RESISTANCE
        Public GG_SoilResistivity() As struct_GGSOIL_RESISTIVITY
        Public GG_StepAndTouch() As struct_STEPANDTOUCH
        Public GG_LineImpedance() As struct_LINEIMPEDANCE
        Public Sub New()
        End Sub

        Public Function Clone() As Object
            Return Nothing
        End Function

        Public Sub GenerateIdentity()
        End Sub

        Public Function GenerateOrdinalKey() As Integer
            Return 0
        End Function

        Public Sub FixZeroOrdinalKey()
        End Sub

        Public Sub ResetOrdinalKey()
        End Sub

        Public Sub AddTestPlan(ByVal moduleId As MODULE_ID, ByVal resultType As RESULT_TYPE)
        End Sub

        Public Sub ClearTestPlan(ByRef plan As struct_Testplan)
        End Sub

        Public Function CreateDummyTest(ByVal testtype As MODULE_ID, ByVal data As Object) As structDatabase
            Return Nothing
        End Function

        Public Function GetTest(ByVal testtype As MODULE_ID, ByVal key As Integer) As Object
            Return Nothing
        End Function

        Public Function GetFirstTest(ByVal testtype As MODULE_ID) As Object
            Return Nothing
        End Function

        Public Sub SaveTest(ByVal testtype As MODULE_ID, ByVal data As Object)
        End Sub

        Public Sub AddTestNoTap(ByRef plan As struct_Testplan, ByRef data As Object)
        End Sub

        Public Sub RemoveTestNoTap(ByRef plan As struct_Testplan)
        End Sub

        Public Sub AddTestNotTestPlan(ByVal moduleId As MODULE_ID, ByVal data As Object)
        End Sub

        Public Sub FillTapsArray(ByVal plan As struct_Testplan, ByRef taps() As Integer, ByRef lastSelectedTap As Integer)
        End Sub

        Public Function GetTestMultiTap(ByVal plan As struct_Testplan, ByVal tap As Integer, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function AddTestMultiTap(ByRef plan As struct_Testplan, ByRef data As Object, ByRef taps() As Integer, ByVal tap As Integer, ByRef lastSelectedTap As Integer) As Boolean
            Return False
        End Function

        Public Function RemoveTestMultiTap(ByRef plan As struct_Testplan, ByRef taps() As Integer, ByVal tap As Integer, ByRef lastSelectedTap As Integer) As Boolean
            Return False
        End Function

        Public Sub FillKeysArray(ByVal plan As struct_Testplan, ByRef keys(,) As Integer, ByRef lastSide As PT_WINDING_SIDE, ByRef lastTap As Integer)
        End Sub

        Public Function GetTestByKey(ByVal plan As struct_Testplan, ByVal side As PT_WINDING_SIDE, ByVal tap As Integer, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function AddTestByKey(ByRef plan As struct_Testplan, ByRef data As Object, ByRef keys(,) As Integer, ByVal side As PT_WINDING_SIDE, ByRef lastSide As PT_WINDING_SIDE, ByVal tap As Integer, ByRef lastTap As Integer, ByVal select_ As Boolean) As Boolean
            Return False
        End Function

        Public Function RemoveTestByKey(ByRef plan As struct_Testplan, ByRef keys(,) As Integer, ByVal side As PT_WINDING_SIDE, ByRef lastSide As PT_WINDING_SIDE, ByVal tap As Integer, ByRef lastTap As Integer) As Boolean
            Return False
        End Function

        Public Function GetTestMulti1(ByVal plan As struct_Testplan, ByVal winding As PTVECTORGROUP_WINDING, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function GetTestByWindingSide(ByVal plan As struct_Testplan, ByVal side As PT_WINDING_SIDE, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Sub AddTestPTMagneticUnbalance(ByRef plan As struct_Testplan, ByRef data As Object, ByVal side As PT_WINDING_SIDE)
        End Sub

        Public Sub RemoveTestPTMagneticUnbalance(ByRef plan As struct_Testplan)
        End Sub

        Public Sub FillSideArrays(ByVal plan As struct_Testplan, ByRef ratioTypes() As PT_RATIOTYPE, ByRef lastRatioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer)
        End Sub

        Public Function GetTestBySides(ByVal plan As struct_Testplan, ByVal ratioType As PT_RATIOTYPE, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function AddTestBySides(ByRef plan As struct_Testplan, ByRef data As Object, ByRef ratioTypes() As PT_RATIOTYPE, ByVal ratioType As PT_RATIOTYPE, ByRef lastRatioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByVal hvTap As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByVal lvTap As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByVal tTap As Integer, ByRef lastTTap As Integer) As Boolean
            Return False
        End Function

        Public Function RemoveTestBySides(ByRef plan As struct_Testplan, ByVal ratioType As PT_RATIOTYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer) As Boolean
            Return False
        End Function

        Public Sub FillPTShortZArrays(ByVal plan As struct_Testplan, ByRef shortZTypes() As PTSHORTZ_TYPE, ByRef lastShortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer)
        End Sub

        Public Function GetTestPTShortZ(ByVal plan As struct_Testplan, ByVal shortZType As PTSHORTZ_TYPE, ByVal hvTap As Integer, ByVal lvTap As Integer, ByVal tTap As Integer, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function AddTestPTShortZ(ByRef plan As struct_Testplan, ByRef data As Object, ByRef shortZTypes() As PTSHORTZ_TYPE, ByVal ratioType As PT_RATIOTYPE, ByRef lastShortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByVal hvTap As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByVal lvTap As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByVal tTap As Integer, ByRef lastTTap As Integer) As Boolean
            Return False
        End Function

        Public Function RemoveTestPTShrtZ(ByRef plan As struct_Testplan, ByVal shortZType As PTSHORTZ_TYPE, ByRef hvTaps() As Integer, ByRef lastHVTap As Integer, ByRef lvTaps() As Integer, ByRef lastLVTap As Integer, ByRef tTaps() As Integer, ByRef lastTTap As Integer) As Boolean
            Return False
        End Function

        Public Sub FillTDTestTypeArray(ByVal plan As struct_Testplan, ByRef testTypes() As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE)
        End Sub

        Public Function GetTestTangentDelta(ByVal plan As struct_Testplan, ByVal tdTestType As TDTESTTYPE, ByRef found As Boolean) As Object
            Return Nothing
        End Function

        Public Function AddTanDelta(ByRef plan As struct_Testplan, ByRef data As Object, ByRef testTypes() As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE) As Boolean
            Return False
        End Function

        Public Function RemoveTanDelta(ByRef plan As struct_Testplan, ByRef testTypes() As TDTESTTYPE, ByVal tdTestType As TDTESTTYPE, ByRef lastTestType As TDTESTTYPE) As Boolean
            Return False
        End Function

        Public Sub SaveTanDeltaGeneric(ByVal data As Object)
        End Sub

        Public Sub SaveTanDelta(ByVal testtype As MODULE_ID, ByVal data As Object)
        End Sub
    End Class

    Public Function GetCTTapName(ByVal tap As Integer, ByVal db As structDatabase) As String
        Return ""
    End Function

    Public Function LoadFromXMLFile(ByVal path As String, ByRef db As structDatabase) As LOAD_ERRORS
        Return LOAD_ERRORS.NO_ERROR
    End Function

    Public Function LoadFromXMLString(ByVal xml As String, ByRef db As structDatabase) As LOAD_ERRORS
        Return LOAD_ERRORS.NO_ERROR
    End Function

    Public Function SaveToXML(ByVal path As String, ByVal db As structDatabase, ByVal readOnly_ As Boolean) As Boolean
        Return False
    End Function

End Module
End Namespace
