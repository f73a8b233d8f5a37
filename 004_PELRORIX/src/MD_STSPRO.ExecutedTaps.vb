' Converts lists of executed tap numbers between raw data and display text. SetExecutedTaps sorts
' the numbers and compresses them into ranges such as "3-5,7". DecodeExecutedTaps turns such a
' string back into tap names through GetCTTap and keeps the original dashes and commas. Names come
' from the first CT header of the given database, and a number stays as it is when no name matches
' it.
Option Compare Text

Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports STSPrint
Imports STSPrint.MDDatabase
Imports NPOI.POIFS
Imports NPOI.OpenXml4Net.OPC
Imports NPOI
Imports NPOI.DDF
Imports NPOI.OpenXml4Net
Imports NPOI.OpenXml4Net.Exceptions
Imports NPOI.SS.UserModel
Imports NPOI.SS.Formula.Functions
Imports NPOI.SS.Util
Imports System.Text
Imports IEC61850MMS

Partial Public Module MD_STSPRO


#Region "Traduzione Raw Data in Fomato Stringa"

    ''' <summary>
    ''' Duplicates are dropped and consecutive values are merged: raw 5,3,4,7,7 sorts to 3,4,5,7,7
    ''' and gives "3-5,7".
    ''' </summary>
    Private Function SetExecutedTaps(str As String, sep As String) As String
        Dim strRet As String = ""

        Dim n() As Integer = Nothing
        Utilities.ExtractValuesFromString(str, n, sep)

        Array.Sort(n)
        Dim first As Integer = 0
        Dim last As Integer = 0
        For i = 0 To n.Length - 1
            If i = 0 Then
                first = n(i)
                last = n(i)
            Else

                If n(i) = n(i - 1) Then
                    ' a repeated number leaves the run open
                ElseIf n(i) = n(i - 1) + 1 Then
                    last = n(i)
                Else
                    ' A gap closes the current run, written as a single value or as first-last,
                    ' and the current value starts a new run.
                    If first = last Then
                        strRet &= IIf(strRet = "", "", ",") & first
                    Else
                        strRet &= IIf(strRet = "", "", ",") & first & "-" & last
                    End If
                    first = n(i)
                    last = n(i)


                End If
            End If

        Next
        ' The last run is still open after the loop; the length check keeps an empty input as an
        ' empty string.
        If n.Length > 0 Then
            If first = last Then
                strRet &= IIf(strRet = "", "", ",") & first
            Else
                strRet &= IIf(strRet = "", "", ",") & first & "-" & last
            End If
        End If
        Return strRet
    End Function

    Private Function DecodeExecutedTaps(str As String, ByVal database As STSPrint.MDDatabase.structDatabase) As Object
        Dim strRet As String = String.Empty
        Try
            If String.IsNullOrEmpty(str) Then Return strRet
            If IsNothing(database) OrElse IsNothing(database.CT_Header) OrElse database.CT_Header.Length = 0 Then
                Return strRet
            End If
            ' Dashes and commas are recorded in order so they can be put back between the decoded
            ' names; for "3-5,7" they are "-" then ",".
            Dim separators As New List(Of String)
            For Each c As Char In str
                If (c = "-") Or (c = ",") Then
                    separators.Add(c)
                End If
            Next
            ' Splitting on runs of non-digits leaves the bare numbers 3, 5 and 7. A leading
            ' non-digit gives an empty first token, whose conversion throws, and the catch returns
            ' what was built so far.
            Dim tokens() As String = System.Text.RegularExpressions.Regex.Split(str, "\D+")
            Dim i As Integer = 0
            For Each value As String In tokens
                strRet &= GetCTTap(Convert.ToInt32(value), database)
                If separators.Count > i Then
                    ' The i-th separator follows the i-th token, so the last token gets none;
                    ' nothing is added while the result is still empty.
                    strRet += IIf(strRet.Length = 0, String.Empty, separators(i))
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try


        Return strRet
    End Function

    Private Function GetCTTap(ByVal tap As Integer, ByVal database As STSPrint.MDDatabase.structDatabase) As String
        gcNomProc.Add("MD_STSPRO:GetCTTap")
        On Error GoTo errHandler


        If IsNothing(database) OrElse IsNothing(database.CT_Header) OrElse database.CT_Header.Length = 0 Then
            GetCTTap = tap
            GoTo exitHere
        End If
        ' Tap numbers are one-based, so tap 3 reads Taps(2); zero, negative or too-large values
        ' fall through and return the number itself.
        If tap > 0 AndAlso database.CT_Header(0).Taps.Length >= tap Then
            GetCTTap = database.CT_Header(0).Taps(tap - 1).Name
            GoTo exitHere
        End If
        GetCTTap = tap

exitHere:
        ' Undoes the Add made at entry so gcNomProc stays balanced when the function leaves
        ' through exitHere.
        gcNomProc.Remove(gcNomProc.Count)
        Exit Function
errHandler:
        nGestError = GestError(False)
        ' GestError chooses the recovery: 1 retries the failing statement, 2 skips to the next
        ' one, and 0 leaves through exitHere.
        Select Case nGestError
            Case 1
                Resume
            Case 2
                Resume Next
            Case 0
                Resume exitHere
        End Select

    End Function


#End Region


End Module
