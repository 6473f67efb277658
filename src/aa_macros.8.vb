' Assembles SAS program text as strings from the records in a0.vtxt and a0.popslt, whose fields
' are separated by Chr(0), and from the rows of MainFrame.varvw. wrtDataSteps writes the
' statements that read the source dataset into EvsaTratats, add population-criteria flags and then
' append each derived-variable record. wrtTMPANN and wrtLblFormatKeep describe the same variables
' and criteria in two ways: as rows of an annotation dataset, and as LABEL, FORMAT, PROC FORMAT
' and KEEP statements. No method calls another, and all three share only the a0 fields and the
' varvw list they read.
Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Statements are joined with vbCrLf into one string. logfile turns on the work-date macro
    ''' variable, the log macro calls, ODS HTML open and close, and the echo of records 1 to nv;
    ''' popslt allows the population-selection block.
    ''' </summary>
    Public Function wrtDataSteps(Optional ByVal logfile As Boolean = True, Optional ByVal popslt As Boolean = True) As String
        Dim DSteps As String = "options ls=180 nocenter nofmterr;"
        DSteps = DSteps & vbCrLf & "libname p '" & a0.ssdpath & "';"
        DSteps = DSteps & vbCrLf & "data EvsaTratats; set p." & allsubs.fname2name(a0.ssdname) & ";"
        Dim s As Integer
        If logfile = True Then
            ' Takes the text before the first space of the trimmed start date-time.
            DSteps = DSteps & vbCrLf & "%let _workdate_= " & Split(Trim(a0.startdatetime), " ")(0) & ";"
            If a0.runpcsas Then
                DSteps = DSteps & vbCrLf & "%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=reading dataset);"
            End If
            DSteps = DSteps & vbCrLf & "ods select all;"
            ' The Unix branch wins when both flags are set. When neither is set, no body file is
            ' opened, yet "ods html close" is still written at the end.
            If a0.rununixsas = True Then
                DSteps = DSteps & vbCrLf & "ods html body=""&_workpath_." & a0.projname & "_newvar.htm"";"
            ElseIf a0.runpcsas = True Then
                DSteps = DSteps & vbCrLf & "ods html body=""" & a0.wkpath & "\" & a0.projname & "_newvar.htm"";"
            End If
            For s = 1 To a0.nv
                ' Field 3 of each record is split on tabs, and only its second piece is written
                ' and registered; a record without a tab adds nothing.
                Dim tmp() As String = Split(Trim(Split(a0.vtxt(s), Chr(0))(3)), Chr(9))
                If UBound(tmp) > 0 Then
                    DSteps = DSteps & vbCrLf & tmp(1)
                    addMacros4Table(tmp(1))
                End If
            Next
        End If

        If a0.npopslt > 0 And popslt Then
            If a0.runpcsas Then
                DSteps = DSteps & vbCrLf & "%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=selecting population ..., mod=mod);"
            End If
            Dim ssstep As String = "", labelstep As String = ""
            DSteps = DSteps & vbCrLf & "data EvsaTratats;set EvsaTratats;"
            For i = 1 To a0.npopslt
                ' Blank entries write no statements.
                If Trim(a0.popslt(i)) > "" Then
                    Dim tmp() As String = Split(a0.popslt(i), Chr(0))
                    ' Field 3 holds the condition and field 4 holds its label.
                    DSteps = DSteps & vbCrLf & "_Criteria" & i & "_=(" & tmp(3) & ");"
                    DSteps = DSteps & vbCrLf & "label _Criteria" & i & "_=""" & tmp(4) & """;"
                    ' Each step flag chains to the previous one, so for i=3 this writes
                    ' "_step3_=(_step2_=1 & _Criteria3_=1);".
                    If i > 1 Then DSteps = DSteps & vbCrLf & "_step" & i & "_=(_step" & (i - 1) & "_=1 & _Criteria" & i & "_=1);" : DSteps = DSteps & vbCrLf & "label _Step" & i & "_=""Observations left after criteria" & i & """;"
                    If i = 1 Then DSteps = DSteps & vbCrLf & "_step1_=_criteria1_;"
                End If
            Next
            DSteps = DSteps & vbCrLf & "RUN;"
        End If

        ' Derived variables occupy indexes nv+1 to Nnv; VB names are case-insensitive, so NV and
        ' nv are the same field.
        For i = a0.NV + 1 To a0.Nnv
            If Trim(a0.vtxt(i)) > "" Then
                Dim tmp() As String = Split(a0.vtxt(i), Chr(0))
                If logfile = True Then
                    If a0.runpcsas Then
                        DSteps = DSteps & vbCrLf & "%wrtmslog(" & a0.wkpath & "\_tmplog.log,txt=creating variable " & tmp(0) & ", mod=mod);"
                    End If

                End If
                ' "*" text is split on ";" and only pieces 3 through the second-last are written.
                ' For example, "*a;b;c;d;e;" gives six pieces, and only "d" and "e" are emitted.
                If Mid(tmp(3), 1, 1) = "*" Then
                    Dim tmp3() As String = Split(tmp(3), ";")
                    If UBound(tmp3) > 0 Then
                        For j = 3 To UBound(tmp3) - 1
                            If Trim(tmp3(j)) > "" Then DSteps = DSteps & vbCrLf & str2lines(tmp3(j), True) & ";"
                        Next
                        addMacros4Table(tmp(3))
                    End If
                ElseIf Mid(tmp(3), 1, 1) = "%" Then
                    ' Macro calls longer than 70 characters are broken at commas: every piece but
                    ' the last goes through str2lines with the comma restored, and the last piece
                    ' is appended unchanged.
                    If Len(tmp(3)) > 70 Then
                        Dim tmp3() As String = Split(tmp(3), ",")
                        For j = 0 To UBound(tmp3) - 1
                            DSteps = DSteps & vbCrLf & str2lines(tmp3(j), False) & ","
                        Next
                        DSteps = DSteps & vbCrLf & tmp3(UBound(tmp3))
                    Else
                        DSteps = DSteps & vbCrLf & tmp(3)
                    End If
                    addMacros4Table(tmp(3))
                Else
                    ' Any other text gets its own data step. The pieces before the last ";" are
                    ' written, so text after the final semicolon is not included.
                    DSteps = DSteps & vbCrLf & "data EvsaTratats;set EvsaTratats;"
                    Dim tmp3() As String = Split(tmp(3), ";")

                    For j = 0 To UBound(tmp3) - 1
                        DSteps = DSteps & vbCrLf & str2lines(tmp3(j), False) & ";"

                    Next
                    DSteps = DSteps & vbCrLf & "RUN;"
                End If
            End If
        Next
        If logfile = True Then
            ' Closes the ODS HTML destination opened near the top.
            DSteps = DSteps & vbCrLf & "ods html close;"
        End If
        Return DSteps
    End Function
    ''' <summary>
    ''' Builds a tmpann data step with one output row per variable header and one per coded value.
    ''' SubItems(1) of each varvw row holds an index into a0.vtxt, and rows where it is empty are
    ''' skipped.
    ''' </summary>
    Public Function wrtTMPANN() As String
        Dim ANN As String = "" 'TMP ANNOTATION DATASET
        Dim HANN As String = "DATA tmpann;length _VAR_ $40 varcode $40 varlabel $40;"
        For i = 0 To MainFrame.varvw.Items.Count - 1
            Dim vtxtnum As String = MainFrame.varvw.Items.Item(i).SubItems(1).Text.Trim
            If vtxtnum > "" Then
                Dim temp() As String = Split(a0.vtxt(vtxtnum), Chr(0))
                ' Quote characters are removed from both label fields so they can sit inside
                ' double-quoted SAS literals.
                temp(4) = temp(4).Replace("'", "") : temp(5) = temp(5).Replace("'", "")
                temp(4) = temp(4).Replace("""", "") : temp(5) = temp(5).Replace("""", "")

                HANN = HANN & vbCrLf & "_VAR_=""" & temp(0) & """;varcode="""";varlabel=""" & temp(4) & """;output;"
                ' Field 2 holds tab-separated codes and field 5 holds tab-separated labels, paired
                ' by position. Labels are indented four spaces under the header row.
                If temp(1) > 0 Then
                    Dim tmpt() As String = Split(temp(2), Chr(9))
                    ' When field 3 starts with "X", the codes are replaced by positions, so three
                    ' codes become 1, 2 and 3.
                    If Mid(Trim(temp(3)), 1, 1) = "X" Then
                        For cc = 0 To UBound(tmpt)
                            tmpt(cc) = cc + 1
                        Next
                    End If
                    Dim tmpl() As String = Split(temp(5), Chr(9))
                    For c = 0 To UBound(tmpt)
                        HANN = HANN & vbCrLf & "_VAR_=""" & temp(0) & """;varcode=""" & tmpt(c) & """;varlabel=""    " & tmpl(c) & """;output;"
                    Next

                End If
            End If
        Next

        ' Each criterion gets a header row plus 0=No and 1=Yes rows. Steps from 2 on get Excluded
        ' and Included rows, mirroring the fact that wrtDataSteps only defines a _stepN_ formula
        ' from step 2.
        For p = 1 To a0.npopslt
            Dim tmp() As String = Split(a0.popslt(p), Chr(0))
            HANN = HANN & vbCrLf & "_VAR_=""" & tmp(0) & """;varcode="""";varlabel=""" & tmp(4) & """;output;"
            HANN = HANN & vbCrLf & "_VAR_=""" & tmp(0) & """;varcode=""0"";varlabel=""No"";output;"
            HANN = HANN & vbCrLf & "_VAR_=""" & tmp(0) & """;varcode=""1"";varlabel=""Yes"";output;"

            If p > 1 Then
                HANN = HANN & vbCrLf & "_VAR_=""_STEP" & p & "_"";varcode="""";varlabel=""Subjects left at step" & p & """;output;"
                HANN = HANN & vbCrLf & "_VAR_=""_STEP" & p & "_"";varcode=""0"";varlabel=""Excluded"";output;"
                HANN = HANN & vbCrLf & "_VAR_=""_STEP" & p & "_"";varcode=""1"";varlabel=""Included"";output;"
            End If
        Next
        HANN = HANN & vbCrLf & "RUN;"
        Return HANN
    End Function
    ''' <summary>
    ''' With sltvaronly set, only rows whose SubItems(0) is "Y" are used, and only then is a KEEP
    ''' list added.
    ''' </summary>
    Public Function wrtLblFormatKeep(ByVal dataFName As String, ByVal sltvaronly As Boolean) As String

        Dim ANN As String = ""
        Dim TMPDataSteps As String = ""
        Dim HANN As String = "LABEL "
        Dim FANN As String = "PROC FORMAT;"
        Dim FMTANN As String = "FORMAT "
        Dim KEEPANN As String = "KEEP "
        TMPDataSteps = "DATA " & dataFName & ";SET " & dataFName & ";"
        For i = 0 To MainFrame.varvw.Items.Count - 1
            Dim vtxtnum As String = MainFrame.varvw.Items.Item(i).SubItems(1).Text.Trim
            Dim sltvar As String = MainFrame.varvw.Items.Item(i).SubItems(0).Text.Trim
            Dim doselect As Boolean = False
            If sltvaronly Then
                If vtxtnum > "" And sltvar = "Y" Then doselect = True
            Else
                If vtxtnum > "" Then doselect = True
            End If
            If doselect Then
                Dim temp() As String = Split(a0.vtxt(vtxtnum), Chr(0))
                If sltvaronly Then KEEPANN = KEEPANN & vbCrLf & " " & temp(0)
                temp(4) = temp(4).Replace("'", "") : temp(5) = temp(5).Replace("'", "")
                temp(4) = temp(4).Replace("""", "") : temp(5) = temp(5).Replace("""", "")
                HANN = HANN & vbCrLf & " " & temp(0) & "=""" & temp(4) & """"
                ' A value format is considered only for coded variables whose label text differs,
                ' ignoring case, from the code text.
                If temp(1) > 0 And StrComp(temp(5), temp(2), CompareMethod.Text) <> 0 Then
                    Dim tmpt() As String = Split(temp(2), Chr(9))
                    If Mid(Trim(temp(3)), 1, 1) = "X" Then
                        For cc = 0 To UBound(tmpt)
                            tmpt(cc) = cc + 1
                        Next
                    End If
                    Dim tmpl() As String = Split(temp(5), Chr(9))
                    ' The format is dropped at the first code that is not numeric or whose label
                    ' equals it. For example, codes "1<tab>2" with labels "Male<tab>Female" on
                    ' variable sex give value sex_ 1="Male" 2="Female" and FORMAT sex sex_.
                    Dim stval As Boolean = True
                    For c = 0 To UBound(tmpt)
                        If Not IsNumeric(tmpt(c)) Or StrComp(tmpl(c), tmpt(c), CompareMethod.Text) = 0 Then stval = False : Exit For
                    Next
                    If stval Then
                        FANN = FANN & vbCrLf & " value " & temp(0) & "_"
                        For c = 0 To UBound(tmpt)
                            FANN = FANN & " " & tmpt(c) & "=""" & tmpl(c) & """"
                        Next
                        FANN = FANN & ";"
                        FMTANN = FMTANN & vbCrLf & " " & temp(0) & " " & temp(0) & "_."
                    End If
                End If
            End If
        Next
        For p = 1 To a0.npopslt
            Dim tmp() As String = Split(a0.popslt(p), Chr(0))
            HANN = HANN & vbCrLf & " " & tmp(0) & "=""" & tmp(4) & """"
            ' Criterion formats take the variable's own name and carry no trailing underscore.
            FANN = FANN & vbCrLf & " value " & tmp(0) & " " & "0=""No"" 1=""Yes"";"
            FMTANN = FMTANN & vbCrLf & " " & tmp(0) & " " & tmp(0) & "."
            If p > 1 Then
                HANN = HANN & vbCrLf & " _STEP" & p & "_=""Subjects left at step " & p & """"
                FANN = FANN & vbCrLf & " value _STEP" & p & "_" & " 0=""Excluded"" 1=""Included"";"
                FMTANN = FMTANN & vbCrLf & " _STEP" & p & "_ _STEP" & p & "_."
            End If
        Next

        ' PROC FORMAT comes first so the formats exist before the data step applies them; the DATA
        ' statement starts a new step. LABEL and FORMAT are each closed by a ";" on its own line,
        ' and KEEP follows directly.
        ANN = FANN & vbCrLf & TMPDataSteps & vbCrLf & HANN & vbCrLf & ";" & vbCrLf & FMTANN & vbCrLf & ";"
        If sltvaronly Then ANN = ANN & KEEPANN & ";"
        ANN = ANN & "RUN;"
        Return ANN
    End Function

End Class
