Namespace STSPrint
''' <summary>
''' Classe MD_STSPRO
''' </summary>
Partial Public Module MD_STSPRO
#Region "Gestione Prove di Trasformatori"

#Region "TRASFORMATORE - HEADER, EXECUTED_TAPS function dad DATABASE.xml"

    '''--------------------------------------------------------------------------------------
    ''' <summary>
    '''     Creates a text containing in format To...[,From...[-To...]] a succession of taps
    ''' </summary>
    ''' <pre>
    '''     str must be a succession of integer numbers separated by sep.
    '''     str can have duplicate numbers.
    ''' </pre>
    '''--------------------------------------------------------------------------------------
    Private Function SetExecutedTaps(ByVal str As String, ByVal sep As String) As String

        Dim sResult As String = ""

        Dim values() As Integer = Nothing
        ExtractValuesFromString(str, values, sep)

        ' Ordina i valori
        Array.Sort(values)
        Dim nStart As Integer = 0
        Dim nEnd As Integer = 0
        For ii As Integer = 0 To values.Length - 1
            If ii = 0 Then
                ' Primo elemento
                nStart = values(ii)
                nEnd = values(ii)
            Else
                ' Sorted input "3,1,2,5" gives runs 1-3 and 5, so the result is "1-3,5". A
                ' repeated number is skipped and leaves the current run open.
                If values(ii) = values(ii - 1) Then
                    ' Valore ripetuto
                ElseIf values(ii) = values(ii - 1) + 1 Then
                    ' Il valore contiguo al precedente
                    nEnd = values(ii)
                Else
                    ' Salto negli elementi
                    If nStart = nEnd Then
                        ' The comma is added only between items, never before the first one.
                        sResult &= IIf(sResult = "", "", ",") & nStart
                    Else
                        sResult &= IIf(sResult = "", "", ",") & nStart & "-" & nEnd
                    End If
                    nStart = values(ii)
                    nEnd = values(ii)
                End If
            End If
        Next 'ii

        ' L'ultimo conteggio
        If values.Length > 0 Then
            ' The loop writes a run only when a gap follows it, so the last run is written here.
            If nStart = nEnd Then
                sResult &= IIf(sResult = "", "", ",") & nStart
            Else
                sResult &= IIf(sResult = "", "", ",") & nStart & "-" & nEnd
            End If
        End If

        Return sResult
    End Function 'SetExecutedTaps

    '''--------------------------------------------------------------------------------------
    ''' <summary>
    ''' Decodes a formatted string containing a succession of taps into tap names
    ''' </summary>
    ''' <param name="str"></param>
    '''--------------------------------------------------------------------------------------
    Private Function DecodeExecutedTaps(ByVal str As String, ByVal database As MDDatabase.structDatabase)
        Dim outString As String = String.Empty

        Try
            'add check of null input argument
            If String.IsNullOrEmpty(str) Then Return outString

            'if there is no tap name in database output an empty string
            If IsNothing(database) OrElse IsNothing(database.CT_Header) OrElse database.CT_Header.Length = 0 Then Return outString

            Dim nPos As Integer
            Dim sTaps As New List(Of String)

            'split input string to get and store all comma and dash characters
            For Each c As Char In str
                If CStr(c) = "-" Or CStr(c) = "," Then
                    sTaps.Add(CStr(c))
                End If
            Next

            ' Splitting on runs of non-digits keeps only the numbers. For "1-3,5" this gives
            ' "1","3","5", and sTaps holds "-",",". The separators are put back in the same order.
            Dim splitTapsList As String() = System.Text.RegularExpressions.Regex.Split(str, "\D+")

            nPos = 0
            'list of taps separated by comma or dash (and then obtained by regular expression)
            For Each tap As String In splitTapsList
                ' Input that starts with a non-digit gives an empty first item. Convert.ToInt32
                ' then throws, and the Catch returns the text built so far.
                outString &= GetCTTap(Convert.ToInt32(tap), database)
                'add the separator (comma or dash) in the corresponding position
                If sTaps.Count > nPos Then
                    outString += IIf(outString.Length = 0, String.Empty, sTaps(nPos))
                    nPos += 1
                End If
            Next
        Catch ex As Exception
        End Try

        Return outString
    End Function

    Private Function GetCTTap(ByVal tap As Integer, ByVal database As MDDatabase.structDatabase) As String
        gcNomProc.Add("MD_STSPRO:GetCTTap")
        On Error GoTo err_Renamed

        'if there is no tap name in database output tap number
        If IsNothing(database) OrElse IsNothing(database.CT_Header) OrElse database.CT_Header.Length = 0 Then gcNomProc.Remove(gcNomProc.Count) : Return CStr(tap)


        ' Tap numbers are 1-based, so tap 1 reads Taps(0). Only the names of the first CT header
        ' are used.
        If tap > 0 AndAlso database.CT_Header(0).Taps.Length >= tap Then
            gcNomProc.Remove(gcNomProc.Count)
            Return database.CT_Header(0).Taps(tap - 1).Name
        Else
            gcNomProc.Remove(gcNomProc.Count)
            Return CStr(tap)
        End If


        Exit Function
err_Renamed:
        nGestError = GestError(False)
        ' 1 retries the failing statement, 2 goes on after it, and 0 leaves the function.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Exit Function
            Case Else
        End Select
        gcNomProc.Remove(gcNomProc.Count)
    End Function
#End Region

#End Region 'Gestione Prove di Trasformatori


End Module
End Namespace
