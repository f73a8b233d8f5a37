' Exposes the result form's file, database and test-type state through properties, several of
' which have side effects. Reading PT_MyDatabase runs UpdateDatabase before returning the stored
' structure. Setting it generates an identity and recomputes the result type. Setting PT_FilePath
' refreshes the form messages, and setting TestType reloads the UI for that type.
Imports System.Drawing.Printing
Imports DPFormLibraryNS
Imports DPNavigationBar
Imports Ext_FlextContextMenu
Imports STSPrint

Partial Public Class FrmResult
    Inherits System.Windows.Forms.Form

    Private WithEvents NavigationTests As DPNavigationBar.NaviBar
    Private WithEvents animator As DPFormLibraryNS.StoyBoardForm



    Public Property SourceFilename() As String
        Get
            Return _sourceFilename
        End Get

        Set(ByVal value As String)
            _sourceFilename = value
        End Set
    End Property

    Public Property PT_MyDatabase() As STSPrint.MDDatabase.structDatabase
        Get
            ' Every read calls UpdateDatabase first, so reading this property is not free of side
            ' effects.
            UpdateDatabase()
            Return m_MyDatabase
        End Get

        Set(value As STSPrint.MDDatabase.structDatabase)
            m_MyDatabase = value
            ' GenerateIdentity runs on the stored field, then m_ResultType is derived from that
            ' same field by MD_STSPRO.GetResultType.
            m_MyDatabase.GenerateIdentity()
            m_ResultType = MD_STSPRO.GetResultType(m_MyDatabase)
        End Set
    End Property

    Public Property PT_UnsavedChanges() As Boolean
        Get
            Return m_UnsavedChanges
        End Get
        Set(ByVal value As Boolean)
            m_UnsavedChanges = value
        End Set
    End Property

    Public Property PT_ReadOnly() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            m_ReadOnly = value
        End Set
    End Property

    Public Property PT_FilePath() As String
        Get
            Return m_FilePath
        End Get
        Set(ByVal value As String)
            m_FilePath = value
            ' The field is assigned before ChangeFormMessages runs, so that call sees the new
            ' path.
            ChangeFormMessages()


        End Set
    End Property

    Public Property PT_FileType() As FILE_TYPE
        Get
            Return m_FileType
        End Get
        Set(ByVal value As FILE_TYPE)
            m_FileType = value
        End Set
    End Property


    '*********************************************************************************
    ' Contains the actual type of the test
    Public Property TestType() As MD_STSPRO.RESULT_TYPE
        Get
            Return rtTestType
        End Get
        Set(ByVal value As MD_STSPRO.RESULT_TYPE)
            rtTestType = value
            ' rtTestType is assigned first so LoadUIBasedOnType works from the new type; the UI
            ' reloads on every set, even when the value is unchanged.
            LoadUIBasedOnType()

        End Set
    End Property

End Class
