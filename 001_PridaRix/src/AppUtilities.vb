' Builds one text line that reports which settings are switched on, then hands the whole line to
' WriteLog. BuildReport reads only module-level state, so callers must set CurrentLanguage,
' ActiveSection, Options and, for the custom section, ResultDetail before it runs. CurrentLanguage
' chooses between a thirteen-entry and a six-entry list of labelled values. ActiveSection chooses
' where each value comes from: one of three flags (hwr, hws, hwt) on each Options member, or
' single characters of ResultDetail. HasChanges adds one closing segment, and the _choice fields
' keep whatever the last custom parse produced.
Partial Module AppUtilities

    ''' <summary>
    ''' Chooses the header and which list of labelled values is written. Any value other than Lines
    ''' gets the second header, but only Extensions also gets a value list, so any third value
    ''' writes only the headers.
    ''' </summary>
    Friend CurrentLanguage As Language
    ''' <summary>
    ''' When True, BuildReport adds one extra segment at the very end, whichever section was chosen.
    ''' </summary>
    Friend HasChanges As Boolean
    ''' <summary>
    ''' Picks one of the four cases in BuildReport. A value outside those four adds nothing after
    ''' the language header, apart from the optional HasChanges segment.
    ''' </summary>
    Friend ActiveSection As ReportSection
    ''' <summary>
    ''' Read only in the Custom case, one character at a time through Mid, which counts from 1. The
    ''' Lines list uses positions 1 to 11 and 18 to 20, and the Extensions list uses positions 12 to
    ''' 17. A position past the end of the string gives Mid an empty string, and that is compared
    ''' like any other character.
    ''' </summary>
    Friend ResultDetail As String
    ''' <summary>
    ''' Used inside a With block. Each member read there exposes the three flags hwr, hws and hwt,
    ''' one for each non-custom section. The Custom case never reads Options.
    ''' </summary>
    Friend Options As OptionSet

    ''' <summary>
    ''' Written only in the Custom case and kept between calls. Each language branch assigns every
    ''' flag it reads before reading it, so a stale value from an earlier call never reaches the
    ''' output.
    ''' </summary>
    Private _choice1 As Boolean
    Private _choice2 As Boolean
    Private _choice3 As Boolean
    Private _choice4 As Boolean
    Private _choice5 As Boolean
    Private _choice6 As Boolean
    Private _choice7 As Boolean
    Private _choice8 As Boolean
    Private _choice9 As Boolean
    Private _choice10 As Boolean
    Private _choice11 As Boolean
    ''' <summary>
    ''' Despite where they are declared, these three hold ResultDetail positions 18, 19 and 20 and
    ''' belong to the Lines list.
    ''' </summary>
    Private _choice18 As Boolean
    Private _choice19 As Boolean
    Private _choice20 As Boolean
    Private _choice12 As Boolean
    Private _choice13 As Boolean
    Private _choice14 As Boolean
    Private _choice15 As Boolean
    Private _choice16 As Boolean
    Private _choice17 As Boolean


    ''' <summary>
    ''' Builds the string s by appending a fixed label and then a yes or no value, with IIf choosing
    ''' between the same two decoded strings every time. IIf evaluates both string arguments on
    ''' every call. The result is written once through WriteLog and nothing is returned.
    ''' </summary>
    Private Sub BuildReport()

        ' Opening text. Everything after it is appended in a fixed order, and the log shows that
        ' order.
        Dim s As String = StringDecoder.qj(-98416503)

        ' The test is only against Lines, so Extensions and any other value get the second header.
        If CurrentLanguage = Language.Lines Then
            s &= StringDecoder.qj(-98414754)
        Else
            s &= StringDecoder.qj(-98414774)
        End If

        With Options

            ' Each case first appends its own section heading, then the list for the current
            ' language.
            Select Case ActiveSection
                ' Reads the hwr flag of each Options member.
                Case ReportSection.All
                    s &= StringDecoder.qj(-98414739)

                    ' Thirteen pairs, in this label order: hus, huu, huv, huw, hux, huy, huz, hvl,
                    ' hut, hva, hvc, hvk, hvi. The Condensed and UserSelected cases repeat this
                    ' exact order with a different flag, so a change here must be made in all
                    ' three.
                    If CurrentLanguage = Language.Lines Then   'Lines
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hus.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.huu.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.huv.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414615)
                        s &= IIf(.huw.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414668)
                        s &= IIf(.hux.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415017)
                        s &= IIf(.huy.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414989)
                        s &= IIf(.huz.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415074)
                        s &= IIf(.hvl.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hut.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hva.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvc.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414974)
                        s &= IIf(.hvk.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414931)
                        s &= IIf(.hvi.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    ElseIf CurrentLanguage = Language.Extensions Then    'Extensions
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hvd.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.hvf.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.hvg.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hve.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hvb.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvh.hwr, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    End If

                ' Same layout as the All case, but reads the hws flag.
                Case ReportSection.Condensed
                    s &= StringDecoder.qj(-98415288)

                    ' Same thirteen labels and order as the All case.
                    If CurrentLanguage = Language.Lines Then   'Lines
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hus.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.huu.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.huv.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414615)
                        s &= IIf(.huw.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414668)
                        s &= IIf(.hux.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415017)
                        s &= IIf(.huy.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414989)
                        s &= IIf(.huz.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415074)
                        s &= IIf(.hvl.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hut.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hva.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvc.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414974)
                        s &= IIf(.hvk.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414931)
                        s &= IIf(.hvi.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    ElseIf CurrentLanguage = Language.Extensions Then    'Extensions
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hvd.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.hvf.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.hvg.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hve.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hvb.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvh.hws, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    End If

                ' Same layout again, reading the hwt flag.
                Case ReportSection.UserSelected
                    s &= StringDecoder.qj(-98415252)

                    ' Same thirteen labels and order as the All case.
                    If CurrentLanguage = Language.Lines Then   'Lines
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hus.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.huu.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.huv.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414615)
                        s &= IIf(.huw.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414668)
                        s &= IIf(.hux.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415017)
                        s &= IIf(.huy.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414989)
                        s &= IIf(.huz.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415074)
                        s &= IIf(.hvl.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hut.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hva.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvc.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414974)
                        s &= IIf(.hvk.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414931)
                        s &= IIf(.hvi.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    ElseIf CurrentLanguage = Language.Extensions Then    'Extensions
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(.hvd.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(.hvf.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(.hvg.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(.hve.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(.hvb.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(.hvh.hwt, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    End If

                ' Values come from ResultDetail instead of Options, so the text reflects that
                ' string even when Options differs.
                Case ReportSection.Custom
                    s &= StringDecoder.qj(-98415355)

                    If CurrentLanguage = Language.Lines Then   'Lines
                        ' Each flag is True only when the character at its position equals the
                        ' single decoded string compared on every line. For example, if position 3
                        ' of ResultDetail holds that character, _choice3 is True and the third
                        ' pair shows the true value.
                        _choice1 = Mid(ResultDetail, 1, 1) = StringDecoder.qj(-98541462)
                        _choice2 = Mid(ResultDetail, 2, 1) = StringDecoder.qj(-98541462)
                        _choice3 = Mid(ResultDetail, 3, 1) = StringDecoder.qj(-98541462)
                        _choice4 = Mid(ResultDetail, 4, 1) = StringDecoder.qj(-98541462)
                        _choice5 = Mid(ResultDetail, 5, 1) = StringDecoder.qj(-98541462)
                        _choice6 = Mid(ResultDetail, 6, 1) = StringDecoder.qj(-98541462)
                        _choice7 = Mid(ResultDetail, 7, 1) = StringDecoder.qj(-98541462)
                        _choice8 = Mid(ResultDetail, 8, 1) = StringDecoder.qj(-98541462)
                        _choice9 = Mid(ResultDetail, 9, 1) = StringDecoder.qj(-98541462)
                        _choice10 = Mid(ResultDetail, 10, 1) = StringDecoder.qj(-98541462)
                        _choice11 = Mid(ResultDetail, 11, 1) = StringDecoder.qj(-98541462)
                        _choice18 = Mid(ResultDetail, 18, 1) = StringDecoder.qj(-98541462)
                        _choice19 = Mid(ResultDetail, 19, 1) = StringDecoder.qj(-98541462)
                        _choice20 = Mid(ResultDetail, 20, 1) = StringDecoder.qj(-98541462)
                        ' This list has fourteen pairs, one more than the other sections, because
                        ' an extra label driven by position 18 is inserted after the fifth pair.
                        ' After it, positions 19, 6 and 20 take the labels used with huy, huz and
                        ' hvl elsewhere, and positions 7 to 11 take the last five labels. Keep
                        ' this position-to-label mapping when editing.
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(_choice1, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(_choice2, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(_choice3, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414615)
                        s &= IIf(_choice4, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414668)
                        s &= IIf(_choice5, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        ' This label appears only here and shows the flag read from position 18.
                        s &= StringDecoder.qj(-98415299)
                        s &= IIf(_choice18, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415017)
                        s &= IIf(_choice19, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414989)
                        s &= IIf(_choice6, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415074)
                        s &= IIf(_choice20, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(_choice7, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(_choice8, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(_choice9, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414974)
                        s &= IIf(_choice10, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414931)
                        s &= IIf(_choice11, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))

                    ElseIf CurrentLanguage = Language.Extensions Then    'Extensions
                        ' Positions 12 to 17 map, in order, to the six labels the other sections
                        ' pair with hvd, hvf, hvg, hve, hvb and hvh.
                        _choice12 = Mid(ResultDetail, 12, 1) = StringDecoder.qj(-98541462)
                        _choice13 = Mid(ResultDetail, 13, 1) = StringDecoder.qj(-98541462)
                        _choice14 = Mid(ResultDetail, 14, 1) = StringDecoder.qj(-98541462)
                        _choice15 = Mid(ResultDetail, 15, 1) = StringDecoder.qj(-98541462)
                        _choice16 = Mid(ResultDetail, 16, 1) = StringDecoder.qj(-98541462)
                        _choice17 = Mid(ResultDetail, 17, 1) = StringDecoder.qj(-98541462)
                        ' The labels and their order match the Extensions list of the other
                        ' sections. Only the source of each value differs.
                        s &= StringDecoder.qj(-98414841)
                        s &= IIf(_choice12, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414814)
                        s &= IIf(_choice13, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414642)
                        s &= IIf(_choice14, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98415047)
                        s &= IIf(_choice15, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414908)
                        s &= IIf(_choice16, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                        s &= StringDecoder.qj(-98414873)
                        s &= IIf(_choice17, StringDecoder.qj(-98464467), StringDecoder.qj(-98465654))
                    End If

            End Select
        End With

        ' Checked after the section is built, so this segment is always last and is added even
        ' when ActiveSection matched no case.
        If HasChanges Then
            s &= StringDecoder.qj(-98415144)
        End If

        ' The whole report goes out in one call with fixed flag arguments True and False. A
        ' failure inside the string building means nothing is logged at all.
        WriteLog(s, True, False)

    End Sub

End Module
