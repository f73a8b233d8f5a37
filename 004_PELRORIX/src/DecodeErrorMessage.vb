' Turns numeric codes into display text by picking entries from the MDMessages tables and joining
' them: system, DSP, variac, TD, program-error and program-message codes. GetErrorMessage is the
' entry point. It routes a MESSAGE_TYPE and a code to one handler, and each handler maps the code
' with a Select Case. Fragments are joined with a space to continue a sentence, or with vbLf
' (sometimes CR+LF) to start a new line. Handlers give an empty string for codes they do not list,
' and GetErrorMessage replaces that, or any exception thrown while decoding, with a fixed marker
' string. No state is kept between calls, so the methods can be called in any order.
Option Compare Text
Imports PELRORIX.CommonEnums
Imports PELRORIX.DSPStructures
Imports PELRORIX.ErrorEnums


''' <summary>
''' Has no fields of its own; every result depends only on the arguments and on the MDMessages and
''' DSPStructures tables, so one instance can serve any number of decodes.
''' </summary>
Public Class DecodeErrorMessage

    ''' <summary>
    ''' Maps program-message codes 1 to 75 to text. Code 61 has no arm, and it and any code outside
    ''' the listed ones fall to Case Else and give an empty string.
    ''' </summary>
    Public Function HandleProgramMessage(ByVal err As Integer) As String
        ' Arms are not in numeric order (10, then 12, then 11). Select Case matches by value and
        ' stops at the first matching arm, so order has no effect, but a code added twice is only
        ' ever answered by the first arm.
        Select Case err
            Case 1
                Return MDMessages.Messages(4)
            Case 2
                Return MDMessages.Messages(10)
            Case 3
                Return MDMessages.Messages(391)
            Case 4
                Return MDMessages.Messages(5)
            Case 5
                Return MDMessages.Messages(6)
            Case 6
                ' Many arms join a specific entry to a shared trailing sentence (entry 18 or 19)
                ' with one space; code 6, for example, yields Messages(11) + " " + Messages(18).
                Return MDMessages.Messages(11) & " " & MDMessages.Messages(18)
            Case 7
                Return MDMessages.Messages(15) & " " & MDMessages.Messages(18)
            Case 10
                Return MDMessages.Messages(7) & " " & MDMessages.Messages(19)
            Case 12
                Return MDMessages.Messages(8) & " " & MDMessages.Messages(19)
            Case 11
                Return MDMessages.Messages(9) & " " & MDMessages.Messages(19)
            Case 13
                Return MDMessages.Messages(12)
            Case 14
                Return MDMessages.Messages(13)
            Case 15
                Return MDMessages.Messages(14) & " " & MDMessages.Messages(18)
            Case 16
                Return MDMessages.Messages(16)
            Case 8
                Return MDMessages.Messages(17) & " " & MDMessages.Messages(18)
            Case 9
                Return MDMessages.Messages(392) & " " & MDMessages.Messages(18)
            Case 17
                Return MDMessages.Messages(23) & " " & MDMessages.Messages(18)
            Case 18
                Return MDMessages.Messages(21) & " " & MDMessages.Messages(19)
            Case 19
                Return MDMessages.Messages(22) & " " & MDMessages.Messages(19)
            Case 20
                ' Code 20 is built from three entries: the first stands alone on its line, then
                ' entries 0 and 270 are joined by a space on the next line.
                Return MDMessages.Messages(199) & vbLf & MDMessages.Messages(0) & " " & MDMessages.Messages(270)
            Case 21
                Return MDMessages.Messages(82) & " " & MDMessages.Messages(18)
            Case 22
                Return MDMessages.Messages(286) & " " & MDMessages.Messages(18)
            Case 23
                Return MDMessages.Messages(287) & " " & MDMessages.Messages(18)
            Case 24
                ' Codes 24 and 25 share trailing entry 356 instead of the usual 18 or 19.
                Return MDMessages.Messages(354) & " " & MDMessages.Messages(356)
            Case 25
                Return MDMessages.Messages(355) & " " & MDMessages.Messages(356)
            Case 26
                Return MDMessages.Messages(360) & " " & MDMessages.Messages(18)
            Case 27
                Return MDMessages.Messages(349)
            Case 28
                Return MDMessages.Messages(209) & " " & MDMessages.Messages(18)
            Case 29
                Return MDMessages.Messages(208) & " " & MDMessages.Messages(18)
            Case 30
                Return MDMessages.Messages(210) & " " & MDMessages.Messages(18)
            Case 31
                Return MDMessages.Messages(142)
            Case 34
                Return MDMessages.Messages(141)
            Case 32
                Return MDMessages.Messages(140)
            Case 33
                Return MDMessages.Messages(139)
            Case 35
                Return MDMessages.Messages(376)
            Case 36
                Return MDMessages.Messages(362)
            Case 37
                Return MDMessages.Messages(138)
            Case 38
                Return MDMessages.Messages(135)
            Case 39
                Return MDMessages.Messages(136)
            Case 40
                Return MDMessages.Messages(130)
            Case 41
                Return MDMessages.Messages(131)
            Case 42
                Return MDMessages.Messages(132)
            Case 44
                Return MDMessages.Messages(133)
            Case 43
                Return MDMessages.Messages(134)
            Case 45
                Return MDMessages.Messages(246) & " " & MDMessages.Messages(272)
            Case 46
                Return MDMessages.Messages(211) & " " & MDMessages.Messages(212)
            Case 47
                Return MDMessages.Messages(213) & " " & MDMessages.Messages(214)
            Case 48
                Return MDMessages.Messages(245)
            Case 49
                Return MDMessages.Messages(379)
            Case 50
                Return MDMessages.Messages(393)
            Case 52
                Return MDMessages.Messages(401)
            Case 51
                Return MDMessages.Messages(402)
            Case 53
                Return MDMessages.Messages(403)
            Case 54
                ' Code 54 returns the same empty string as Case Else, so through GetErrorMessage
                ' it comes out as the "<NOT ERROR DECODED>" marker, not as blank text.
                Return String.Empty
            Case 55
                Return MDMessages.Messages(404)
            Case 56
                Return MDMessages.Messages(137)
            Case 57
                Return MDMessages.Messages(443)
            Case 58
                Return MDMessages.Messages(445)
            Case 59
                Return MDMessages.Messages(448)
            Case 60
                Return MDMessages.Messages(449)
            Case 62
                ' Codes 62 and 63 differ only in their first line; both end with entry 467 on a
                ' second line.
                Return MDMessages.Messages(464) & vbLf & MDMessages.Messages(467)
            Case 63
                Return MDMessages.Messages(465) & vbLf & MDMessages.Messages(467)
            Case 64
                Return MDMessages.Messages(469)
            Case 65
                Return MDMessages.Messages(474)
            Case 67
                Return MDMessages.Messages(475)
            Case 66
                Return MDMessages.Messages(476)
            Case 68
                Return MDMessages.Messages(485)
            Case 69
                Return MDMessages.Messages(486)
            Case 70
                ' Codes 70 and 73 separate their parts with CR+LF where the other two-line results
                ' use vbLf alone, and read the second part through Messages.messages instead of
                ' the default indexer.
                Return MDMessages.Messages(488) & ControlChars.Cr & ControlChars.Lf & MDMessages.Messages.messages(10)
            Case 71
                Return MDMessages.Messages(489)
            Case 72
                Return MDMessages.Messages(491)
            Case 73
                ' Code 73 starts with the same text as code 72 (entry 491) and adds entry 490 on a
                ' new line.
                Return MDMessages.Messages(491) & ControlChars.Cr & ControlChars.Lf & MDMessages.Messages.messages(490)
            Case 74
                Return MDMessages.Messages(496)
            Case 75
                Return MDMessages.Messages(497)
            Case Else
                ' Unknown codes give "", never Nothing, so GetErrorMessage can test Length on the
                ' result.
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Maps program-error codes 1 to 101; codes 28 and 73 have no arm and give an empty string.
    ''' param matters only to codes 87 and 88 and is ignored for all others.
    ''' </summary>
    Public Function HandleProgramError(ByVal err As Integer, Optional ByVal param As String = Nothing) As String
        Select Case err
            Case 1
                ' Codes 1, 89 and 90 share entry 24 as their first line and differ only in the
                ' second line.
                Return MDMessages.Messages(24) & vbLf & MDMessages.Messages(28)
            Case 89
                Return MDMessages.Messages(24) & vbLf & MDMessages.Messages(446)
            Case 90
                Return MDMessages.Messages(24) & vbLf & MDMessages.Messages(447)
            Case 3
                Return MDMessages.Messages(2)
            Case 2
                Return MDMessages.Messages(26)
            Case 4
                Return MDMessages.Messages(27) & " " & MDMessages.Messages(18)
            Case 5
                ' Code 5 is the only arm here that returns fixed English text rather than a table
                ' entry, so its wording does not change with the message table.
                Return "The measuring thread cannot start"
            Case 6
                Return MDMessages.Messages(29)
            Case 7
                Return MDMessages.Messages(31) & vbLf & MDMessages.Messages(32)
            Case 8
                Return MDMessages.Messages(31) & vbLf & MDMessages.Messages(33)
            Case 9
                Return MDMessages.Messages(30)
            Case 10
                Return MDMessages.Messages(34)
            ' A comma list in Case matches any of its values, so codes 11 and 18 give identical
            ' text.
            Case 11, 18
                Return MDMessages.Messages(35)
            Case 12
                Return MDMessages.Messages(39)
            Case 13
                Return MDMessages.Messages(36)
            Case 14
                Return MDMessages.Messages(37)
            Case 15
                Return MDMessages.Messages(38)
            Case 16
                Return MDMessages.Messages(40)
            Case 17
                Return MDMessages.Messages(41)
            Case 19
                Return MDMessages.Messages(42)
            Case 20
                Return MDMessages.Messages(43)
            Case 21
                Return MDMessages.Messages(44) & vbLf & MDMessages.Messages(45)
            Case 22
                Return MDMessages.Messages(46)
            Case 23
                Return MDMessages.Messages(47)
            Case 24
                Return MDMessages.Messages(48)
            Case 25
                ' Codes 25, 26 and 27 share entry 54 as their second line.
                Return MDMessages.Messages(50) & vbLf & MDMessages.Messages(54)
            Case 26
                Return MDMessages.Messages(255) & vbLf & MDMessages.Messages(54)
            Case 27
                Return MDMessages.Messages(49) & vbLf & MDMessages.Messages(54)
            Case 29
                ' Codes 29 to 32, and later 84 and 85, share entry 55 as a trailing sentence
                ' joined by a space.
                Return MDMessages.Messages(51) & " " & MDMessages.Messages(55)
            Case 31
                Return MDMessages.Messages(52) & " " & MDMessages.Messages(55)
            Case 30
                Return MDMessages.Messages(53) & " " & MDMessages.Messages(55)
            Case 32
                Return MDMessages.Messages(56) & " " & MDMessages.Messages(55)
            Case 33
                Return MDMessages.Messages(57)
            Case 34
                Return MDMessages.Messages(58)
            Case 35
                Return MDMessages.Messages(59)
            Case 36
                Return MDMessages.Messages(60)
            Case 37
                Return MDMessages.Messages(61)
            Case 38
                Return MDMessages.Messages(62)
            Case 39
                Return MDMessages.Messages(63) & " " & MDMessages.Messages(74)
            Case 40
                Return MDMessages.Messages(64)
            Case 43
                Return MDMessages.Messages(65) & " " & MDMessages.Messages(18)
            Case 41
                Return MDMessages.Messages(66) & " " & MDMessages.Messages(18)
            Case 42
                Return MDMessages.Messages(67) & " " & MDMessages.Messages(18)
            Case 44
                Return MDMessages.Messages(68) & " " & MDMessages.Messages(18)
            Case 45
                Return MDMessages.Messages(69) & " " & MDMessages.Messages(74)
            Case 46
                ' Code 46 pairs entry 70 with entry 524, unlike its neighbours, which end in entry
                ' 74 or 18.
                Return MDMessages.Messages(70) & " " & MDMessages.Messages(524)
            Case 48
                Return MDMessages.Messages(71) & " " & MDMessages.Messages(74)
            Case 47
                Return MDMessages.Messages(72) & " " & MDMessages.Messages(74)
            Case 49
                Return MDMessages.Messages(73) & " " & MDMessages.Messages(74)
            Case 50
                Return MDMessages.Messages(198)
            Case 51
                Return MDMessages.Messages(257)
            Case 52
                Return MDMessages.Messages(258) & vbLf & MDMessages.Messages(259)
            Case 53
                Return MDMessages.Messages(258) & vbLf & MDMessages.Messages(352)
            Case 54
                Return MDMessages.Messages(271)
            Case 55
                ' The space placed before vbLf leaves a trailing space at the end of the first
                ' line.
                Return MDMessages.Messages(274) & " " & vbLf & MDMessages.Messages(264)
            Case 56
                Return MDMessages.Messages(275) & vbLf & MDMessages.Messages(18)
            Case 57
                Return MDMessages.Messages(284) & vbLf & MDMessages.Messages(74)
            Case 58
                Return MDMessages.Messages(285)
            Case 59
                Return MDMessages.Messages(308)
            Case 60
                Return MDMessages.Messages(314)
            Case 63
                Return MDMessages.Messages(348)
            Case 64
                Return MDMessages.Messages(366)
            Case 65
                Return MDMessages.Messages(351)
            Case 66
                Return MDMessages.Messages(353) & vbLf & MDMessages.Messages(18)
            Case 67
                Return MDMessages.Messages(359) & vbLf & MDMessages.Messages(74)
            Case 61
                Return MDMessages.Messages(363)
            Case 62
                Return MDMessages.Messages(367)
            Case 68
                Return MDMessages.Messages(381) & vbLf & MDMessages.Messages(382)
            Case 69
                Return MDMessages.Messages(383) & vbLf & MDMessages.Messages(384) & vbLf & MDMessages.Messages(385)
            Case 70
                Return MDMessages.Messages(386) & vbLf & MDMessages.Messages(387)
            Case 71
                Return MDMessages.Messages(388) & vbLf & MDMessages.Messages(387)
            Case 72
                Return MDMessages.Messages(389) & vbLf & MDMessages.Messages(390)
            Case 74
                Return MDMessages.Messages(0) & vbLf & MDMessages.Messages(398)
            Case 75
                Return MDMessages.Messages(405)
            Case 77
                Return MDMessages.Messages(406)
            Case 76
                Return MDMessages.Messages(407)
            Case 78
                Return MDMessages.Messages(408)
            Case 79
                Return MDMessages.Messages(409)
            Case 80
                Return MDMessages.Messages(410)
            Case 81
                Return MDMessages.Messages(411) & vbLf & MDMessages.Messages(412)
            Case 82
                Return MDMessages.Messages(413)
            Case 84
                Return MDMessages.Messages(440) & " " & MDMessages.Messages(55)
            Case 85
                Return MDMessages.Messages(441) & " " & MDMessages.Messages(55)
            Case 83
                Return MDMessages.Messages(442)
            Case 91
                ' Codes 91 and 92 read through Messages.messages rather than the default indexer.
                Return MDMessages.Messages.messages(450) & " " & MDMessages.Messages.messages(451)
            Case 92
                Return MDMessages.Messages.messages(529)
            Case 86
                ' Code 86 returns the same first fragment as code 47 (entry 72) without code 47's
                ' trailing entry 74.
                Return MDMessages.Messages(72)
            Case 87
                ' With no param, the literal text "maxI" is appended where a number would go.
                If param Is Nothing Then
                    Return MDMessages.Messages(468) & "maxI"
                End If
                ' param is parsed with CDbl under the current culture, rounded by Math.Round to
                ' three decimals (half-to-even), turned back into text, passed through
                ' Utilities.ourVal and suffixed with "A". For example, "12.34567" becomes 12.346,
                ' then "12.346" goes to ourVal and "A" follows. Text that CDbl cannot parse throws
                ' InvalidCastException, which this method does not catch; through GetErrorMessage
                ' the caller then receives the fallback marker.
                Return MDMessages.Messages(468) & Utilities.ourVal(CStr(Math.Round(CDbl(param), 3))) & "A"
            Case 88
                ' Without param only the heading entry 466 is returned, with no second line.
                If param Is Nothing Then
                    Return MDMessages.Messages(466)
                End If
                ' CInt converts param (a .5 fraction rounds to the even integer) and CType casts
                ' it to PTSHORTZ_MEASTYPE without checking that it is a defined member. The name
                ' from structures.GetPTPhaseName then follows Combos(140) on a second line.
                ' Non-numeric param throws, as with code 87.
                Return MDMessages.Messages(466) & vbLf & MDMessages.Combos(140) & " " & structures.GetPTPhaseName(CType(CInt(param), PTSHORTZ_MEASTYPE))
            Case 93
                Return MDMessages.Messages(461)
            Case 94
                Return MDMessages.Messages(470)
            Case 95
                Return MDMessages.Messages(471)
            Case 96
                Return MDMessages.Messages(472)
            Case 97
                Return MDMessages.Messages(473)
            Case 98
                Return MDMessages.Messages(477)
            Case 99
                Return MDMessages.Messages(478)
            Case 100
                Return MDMessages.Messages(479)
            Case 101
                Return MDMessages.Messages(487)
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Five system codes, each a specific entry followed by the shared entry 217 after a space; 3
    ''' is listed before 2, but matching is by value. Code 0 and any code above 5 give an empty
    ''' string.
    ''' </summary>
    Public Function HandleSystemError(ByVal err As Integer) As String
        Select Case err
            Case 1
                Return MDMessages.Messages(216) & " " & MDMessages.Messages(217)
            Case 3
                Return MDMessages.Messages(218) & " " & MDMessages.Messages(217)
            Case 2
                Return MDMessages.Messages(219) & " " & MDMessages.Messages(217)
            Case 4
                Return MDMessages.Messages(220) & " " & MDMessages.Messages(217)
            Case 5
                Return MDMessages.Messages(221) & " " & MDMessages.Messages(217)
            Case Else
                Return ""

        End Select
    End Function

    ''' <summary>
    ''' Most codes name a failed DSP step: entry 243, a space (Chr(32)), then a fixed English label.
    ''' Codes pair as (1,2), (3,4), (5,6), (10,11), (13,14), (15,16) and (28,29); in each pair the
    ''' lower code carries the "Ret" label and the higher the "Result" label. Codes 7, 8 and 9 have
    ''' no arm.
    ''' </summary>
    Public Function HandleProgramErrorDSP(ByVal err As Integer) As String
        Select Case err


            Case 2
                Return MDMessages.Messages(243) & Chr(32) & ("New Config Result")
            Case 1
                Return MDMessages.Messages(243) & Chr(32) & ("New Config Ret")
            Case 12
                ' Code 12 is the only standalone entry among the low codes; it has no step label.
                Return MDMessages.Messages(244)
            Case 4
                Return MDMessages.Messages(243) & Chr(32) & ("New Test Result")
            Case 3
                Return MDMessages.Messages(243) & Chr(32) & ("New Test Ret")
            Case 5
                Return MDMessages.Messages(243) & Chr(32) & ("New Cycle Ret")
            Case 6
                Return MDMessages.Messages(243) & Chr(32) & ("New Cycle Result")
            Case 11
                Return MDMessages.Messages(243) & Chr(32) & ("Ready to Sample Result")
            Case 10
                Return MDMessages.Messages(243) & Chr(32) & ("Ready To Sample Ret")
            Case 14
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Configuration Result")
            Case 13
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Configuration Ret")
            Case 16
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Diagnostic Result")
            Case 15
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Diagnostic Ret")
            ' Codes 17 to 27 fall into three groups that share trailing entry 223: 17 to 20 plus
            ' 27, then 21 and 22, then 23 to 26. Each group has its own leading entry.
            Case 17, 18, 19, 20, 27
                Return MDMessages.Messages(222) & " " & MDMessages.Messages(223)
            Case 21, 22
                Return MDMessages.Messages(224) & " " & MDMessages.Messages(223)

            Case 23, 24, 25, 26
                Return MDMessages.Messages(225) & " " & MDMessages.Messages(223)
            Case 29
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Analog Measurement Result")
            Case 28
                Return MDMessages.Messages(243) & Chr(32) & ("Get Dsp Analog Measurement Ret")
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses the same layout as the DSP step messages, but with prefix entry 240; the Ret/Result
    ''' pairs again put Ret on the lower code, as with 1/2, 5/6 and 31/32. Code 27 has no arm.
    ''' </summary>
    Public Function HandleTDError(ByVal err As Integer) As String
        Select Case err
            ' The empty Case 0 keeps code 0 out of Case Else; the code then leaves the Select and
            ' gets "" from the Return after End Select, the same text an unknown code gets.
            Case 0
            Case 6
                Return MDMessages.Messages(240) & Chr(32) & ("New Cycle Result")
            Case 5
                Return MDMessages.Messages(240) & Chr(32) & ("New Cycle Ret")
            Case 11
                Return MDMessages.Messages(240) & Chr(32) & ("Ready to Sample Result")
            Case 10
                Return MDMessages.Messages(240) & Chr(32) & ("Ready to Sample Ret")
            Case 13
                Return MDMessages.Messages(240) & Chr(32) & ("Get Diagnostic Result")
            Case 12
                Return MDMessages.Messages(240) & Chr(32) & ("Get Diagnostic Ret")
            Case 2
                Return MDMessages.Messages(240) & Chr(32) & ("New Config Result")
            Case 1
                Return MDMessages.Messages(240) & Chr(32) & ("New Config Ret")
            Case 4
                Return MDMessages.Messages(240) & Chr(32) & ("New Test Result")
            Case 3
                Return MDMessages.Messages(240) & Chr(32) & ("New Test Ret")
            Case 14
                Return MDMessages.Messages(226) & " " & MDMessages.Messages(217)
            Case 15
                ' Codes 15 to 20 append one digit, with no space, directly after entry 236; code N
                ' gives digit N - 14, so 17 ends in "3".
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "1"
            Case 16
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "2"
            Case 17
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "3"
            Case 18
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "4"
            Case 19
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "5"
            Case 20
                Return MDMessages.Messages(235) & Chr(32) & MDMessages.Messages(236) & "6"
            Case 21
                Return MDMessages.Messages(227) & Chr(32) & MDMessages.Messages(228)
            Case 22
                Return MDMessages.Messages(229) & Chr(32) & MDMessages.Messages(228)
            Case 23
                Return MDMessages.Messages(230) & Chr(32) & MDMessages.Messages(231)
            Case 24
                Return MDMessages.Messages(232) & Chr(32) & MDMessages.Messages(231)
            Case 25
                Return MDMessages.Messages(233) & Chr(32) & MDMessages.Messages(217) & vbLf & MDMessages.Messages(18)
            Case 26
                ' Code 26 repeats the text of code 21 and adds entry 217 on a new line.
                Return MDMessages.Messages(227) & Chr(32) & MDMessages.Messages(228) & vbLf & MDMessages.Messages(217)
            Case 28
                Return MDMessages.Messages(234) & vbLf & MDMessages.Messages(18)
            Case 29
                Return MDMessages.Messages(273)
            Case 30
                Return MDMessages.Messages(316)
            Case 32
                ' Codes 31 and 32 put entry 80 ahead of the usual entry 240 prefix, giving three
                ' space-separated parts.
                Return MDMessages.Messages(80) & Chr(32) & MDMessages.Messages(240) & Chr(32) & ("Get Sysenv Result")
            Case 31
                Return MDMessages.Messages(80) & Chr(32) & MDMessages.Messages(240) & Chr(32) & ("Get Sysenv Ret")
            Case 33
                Return MDMessages.Messages(78) & Chr(32) & MDMessages.Messages(397)
            Case 34
                Return MDMessages.Messages(414)
            Case 35
                Return MDMessages.Messages(78) & Chr(32) & MDMessages.Messages(480)
            Case Else
                Return ""
        End Select
        ' Reached only by code 0, whose arm returns nothing itself; every other code returns from
        ' inside the Select.
        Return ""
    End Function

    ''' <summary>
    ''' Pairs each variac command label with a lead entry: 238 before a plain label, 239 before a
    ''' label in parentheses. Most pairs give 239 to the odd code and 238 to the even one (1/2, 3/4,
    ''' 19/20, 23/24), while 13/14 and 15/16 reverse this. Each literal starts with its own space or
    ''' ", ", so after Chr(32) there are two separators; code 2 gives entry 238 followed by "
    ''' HW_GENERAL".
    ''' </summary>
    Public Function HandleProgramErrorVariac(ByVal err As Integer) As String
        Select Case err

            Case 2
                Return MDMessages.Messages(238) & Chr(32) & (" HW_GENERAL")
            Case 1
                Return MDMessages.Messages(239) & Chr(32) & (" (SET_HW_GENERAL)")
            Case 4
                Return MDMessages.Messages(238) & Chr(32) & (" GET_ERR")
            Case 3
                Return MDMessages.Messages(239) & Chr(32) & (", (GET_ERR)")
            Case 6
                Return MDMessages.Messages(238) & Chr(32) & (" RESET_ERR")
            Case 5
                Return MDMessages.Messages(239) & Chr(32) & (", (RESET_ERR)")
            Case 10
                Return MDMessages.Messages(238) & Chr(32) & (" RESET_OFFSET")
            Case 9
                Return MDMessages.Messages(239) & Chr(32) & (", (RESET_OFFSET)")
            Case 8
                Return MDMessages.Messages(238) & Chr(32) & (" RESET_CYCLES")
            Case 7
                Return MDMessages.Messages(239) & Chr(32) & (", (RESET_CYCLES)")
            Case 12
                Return MDMessages.Messages(238) & Chr(32) & (" NEW TEST")
            Case 11
                Return MDMessages.Messages(239) & Chr(32) & (", (NEW TEST)")
            Case 13
                Return MDMessages.Messages(238) & Chr(32) & (" NEW CYCLE")
            Case 14
                Return MDMessages.Messages(239) & Chr(32) & (", (NEW CYCLE)")
            Case 15
                ' Codes 15 and 16 add entry 237 after the label, joined by a space.
                Return MDMessages.Messages(238) & Chr(32) & (" VARIAC READY.") & " " & MDMessages.Messages(237)
            Case 16
                Return MDMessages.Messages(239) & Chr(32) & (", (VARIAC READY).") & " " & MDMessages.Messages(237)
            Case 17
                ' Codes 17 and 18 return a single entry with no command label.
                Return MDMessages.Messages(242)
            Case 18
                Return MDMessages.Messages(241)
            Case 22
                Return MDMessages.Messages(238) & Chr(32) & (" GET_HW_CONF")
            Case 21
                Return MDMessages.Messages(239) & Chr(32) & (" (GET_HW_CONF)")
            Case 20
                Return MDMessages.Messages(238) & Chr(32) & (" GET_DIAG")
            Case 19
                Return MDMessages.Messages(239) & Chr(32) & (" (GET_DIAG)")
            Case 24
                Return MDMessages.Messages(238) & Chr(32) & (" SET_END_CY_VARIAC")
            Case 23
                Return MDMessages.Messages(239) & Chr(32) & (" (SET_END_CY_VARIAC)")
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Every code is cast to VAR_Errlist and looked up in VariacMessages; the cast does not check
    ''' that the value is a defined member. The nine listed codes also get entry 75 on a second
    ''' line: code 4 gives the table text, vbLf, then Messages(75), while code 5 gives the table
    ''' text alone.
    ''' </summary>
    Public Function HandleErrorVariac(ByVal err As Integer) As String
        Select Case err
            Case 0, 4, 8, 9, 15, 24, 25, 26, 27
                Return MDMessages.VariacMessages(CType(err, DSPStructures.VAR_Errlist)) & vbLf & MDMessages.Messages(75)
            Case Else
                Return MDMessages.VariacMessages(CType(err, DSPStructures.VAR_Errlist))
        End Select


    End Function
    ''' <summary>
    ''' Unlike the other handlers, there is no Select and no empty-string case; whatever
    ''' DSP_ErrlistMsg holds for the code is returned as is.
    ''' </summary>
    Public Function HandleErrorDSP(ByVal err As Integer) As String
        ' The table is indexed with the raw integer. An index the table does not cover is caught
        ' by GetErrorMessage.
        Return DSPStructures.DSP_ErrlistMsg(err)
    End Function

    ''' <summary>
    ''' Chooses a handler by msgType and passes it value; only the program-error handler also
    ''' receives param. It returns the handler's text when non-empty, "&lt;NOT ERROR DECODED&gt;"
    ''' when the text is empty or anything throws, and "&lt;ERROR NOT DECODED&gt;" when msgType
    ''' matches no arm. Callers comparing against these markers must use the exact word order of
    ''' each.
    ''' </summary>
    Public Function GetErrorMessage(ByVal msgType As MESSAGE_TYPE, ByVal value As Integer, Optional ByVal param As String = Nothing) As String
        Try
            ' Every matched arm overwrites this starting value; it survives only for a
            ' MESSAGE_TYPE value not listed below, and since it is non-empty it is then returned
            ' as the result.
            Dim myError As String = "<ERROR NOT DECODED>"
            Select Case msgType


                Case MESSAGE_TYPE.SYSTEM_ERROR
                    myError = HandleSystemError(value)
                Case MESSAGE_TYPE.DSP_ERROR
                    myError = HandleErrorDSP(value)
                Case MESSAGE_TYPE.VARIAC_ERROR
                    myError = HandleErrorVariac(value)
                Case MESSAGE_TYPE.TD_ERROR
                    myError = HandleTDError(value)
                Case MESSAGE_TYPE.PROGRAM_ERROR_DSP
                    myError = HandleProgramErrorDSP(value)
                Case MESSAGE_TYPE.PROGRAM_ERROR_VARIAC
                    myError = HandleProgramErrorVariac(value)
                Case MESSAGE_TYPE.PROGRAM_ERRORS
                    ' The only arm that forwards param; codes 87 and 88 need it to build their
                    ' text.
                    myError = HandleProgramError(value, param)
                Case MESSAGE_TYPE.PROGRAM_MESSAGES
                    myError = HandleProgramMessage(value)

            End Select
            ' An empty result and an unlisted code are treated alike here. If a handler gives
            ' Nothing, Length throws NullReferenceException, which the Catch absorbs, so the
            ' caller still gets the marker rather than Nothing.
            If myError.Length > 0 Then
                Return myError
            End If
        Catch ex As Exception

        End Try
        ' Reached after an empty handler result or after any exception; the Catch discards the
        ' exception, so no detail of the failure reaches the caller.
        Return "<NOT ERROR DECODED>"
    End Function

End Class
