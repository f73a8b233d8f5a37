Imports STSPrint.MDDatabase

Imports DPFormLibraryNS

Partial Public Class ucCTRogowski
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        ' Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Nominal Procedure Collection
        If gcNomProc Is Nothing Then gcNomProc = New Collection
    End Sub

#Region " PD Variables "


    '''<summary>
    ''' Database Structure
    ''' </summary>
    ''' <remarks></remarks>
    Friend Property PT_MyData() As structDatabase
        Get
            Return m_MyData
        End Get
        Set(ByVal value As structDatabase)
            m_MyData = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this reloads the whole control. There is no check against the current value, so
    ''' assigning the same index reloads it again.
    ''' </summary>
    Public Property PlanTestIndex() As Integer
        Get
            Return m_TestPlanIndex
        End Get
        Set(ByVal value As Integer)
            ' Set Load flag first, to avoid updating testplan in event TextChanged
            m_IsLoaded = False
            ' The index is stored before the reset, fill and refresh calls, so they all run after
            ' the new value is in place.
            m_TestPlanIndex = value

            ' The reset runs before the fill, so FillControlValues always starts from the state
            ' ResetDummyData leaves.
            ResetDummyData()

            'Fill the Control with Test Configuration for current Testobject
            FillControlValues()

            'Check if Inputfields need to be enabled/disabled
            RefreshControlsByProtocol()

            ' This is set only after filling and refreshing are done. TextChanged events raised
            ' while loading fall inside the False window, and changes made from here on are no
            ' longer treated as part of the load.
            m_IsLoaded = True

        End Set
    End Property

#End Region
End Class
