''' <summary>
''' Shared helpers for the controls: an error dialog, a number parser for text written with a comma
''' as decimal separator, and an angle normaliser. GestError reads the public gcNomProc collection,
''' so that collection must be assigned before any error is reported.
''' </summary>
Friend Module Mod_Ext_Controls
    Public gcNomProc As Collection
    Public nGestError As Integer
    Public Const ERR_ABORT As Integer = 0
    Public Const ERR_RETRY As Integer = 1
    Public Const ERR_IGNORE As Integer = 2
    Public Const ERR_CANCEL As Integer = 3
    Public Function GestError(ByVal bNotIgnore As Boolean) As Integer
        Dim cMess As String
        Dim Res As MsgBoxResult
        cMess = "The following error occured :" & vbCrLf
        cMess = cMess & "Error n. " & Err.Number & ", " & Err.Description
        ' Collection is 1-based, so Item(Count) is the most recently added name, reported as the
        ' failing procedure, and Item(Count - 1) is reported as its caller.
        If gcNomProc.Count > 0 Then
            cMess = cMess & vbCrLf & vbCrLf & "Procedur: " & gcNomProc.Item(gcNomProc.Count)
            If gcNomProc.Count > 1 Then
                cMess = cMess & vbCrLf & vbCrLf & "Called by: " & gcNomProc.Item(gcNomProc.Count - 1)
            End If
        End If
        ' The error is cleared only after its number and description are copied into the message.
        Err.Clear()
        If bNotIgnore Then
            ' OkCancel (1) Or YesNo (4) gives 5, the MsgBoxStyle value of RetryCancel, so this box
            ' shows Retry and Cancel.
            Res = MsgBox(cMess, MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Error")
        Else
            Res = MsgBox(cMess, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical, "Error")
        End If
        ' OK, Yes and No are not listed; if one of them comes back, the function keeps its default
        ' of 0, which equals ERR_ABORT.
        Select Case Res
            Case MsgBoxResult.Abort
                GestError = ERR_ABORT
            Case MsgBoxResult.Retry
                GestError = ERR_RETRY
            Case MsgBoxResult.Ignore
                GestError = ERR_IGNORE
            Case MsgBoxResult.Cancel
                GestError = ERR_CANCEL
        End Select
    End Function

#Region "METODI RIGUARDANTI LE CELLETTE DEL FLEXIBLE GRID"

    ''' <summary>
    ''' Convert the IN passed string from local sistem format to English format
    ''' </summary>
    ''' <param name="vString">the string to be converted</param>
    ''' <returns>a Double value</returns>
    ''' <remarks></remarks>
    Public Function ourVal(ByVal vString As String) As Double
        Dim CommaPos As Integer

        ' Only the first comma is replaced. Val reads '.' in every culture and stops at the first
        ' character it cannot use, so "1,5" gives 1.5, and "1.234,5" becomes "1.234.5" and gives
        ' 1.234.
        CommaPos = InStr(1, vString, ",", CompareMethod.Text)
        If CommaPos > 0 Then
            Mid(vString, CommaPos, 1) = "."
            ourVal = Val(vString)
        Else
            ourVal = Val(vString)
        End If
    End Function

#End Region


    ''' <summary>
    ''' Steps by 360 until the angle lies from 0 up to but not including 360, so -30 gives 330 and
    ''' 725 gives 5.
    ''' </summary>
    Public Function CastTo360(ByVal Angle As Double) As Double
        Do While Angle >= 360
            Angle = Angle - 360
        Loop
        Do While Angle < 0
            Angle = Angle + 360
        Loop
        Return Angle
    End Function

End Module
