''' <summary>
''' The members a test panel offers its result window.
''' </summary>
Public Interface IUserControl
    Sub Init(ByVal FormParent As Object)
    Sub Save()
    Sub SaveOnlyCurrentChange()
    ReadOnly Property PlanTest() As structures.struct_Testplan
    ReadOnly Property IsRunningLevel As Boolean
End Interface
