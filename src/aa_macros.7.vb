' Generates SAS program text for statistical tables, writes it to files, and assembles the SAS
' macro definitions those programs call. wrt172 and wrt191 each read a table's title and settings
' from a0.strtbtitle and a0.strtbvset as null-character-separated strings. They then write either
' a factor analysis or a set of charts, starting with wrtPopslt's output and sending HTML or PNG
' output under a _workpath_ macro variable. getmacroname pulls a macro name out of a SAS call
' line, addMacros4Table records it once in macros4Table, and wrtMacros expands requested names
' through a0.lstfunction and gathers the Text of the form's controls with those names. str2lines
' breaks long lines at a space near column 70.
Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    Public Sub wrt172(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'wrt the factor analysis sas code to outRfname
        Dim tbtitle() As String = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim strvset() As String = Split(a0.strtbvset(tableNumber), vbNullChar)
        ' With append True the code is added to an existing file; with False the file is
        ' overwritten.
        Dim wrt As New System.IO.StreamWriter(outRfname, append)
        Dim outfilename As Object = allsubs.fname2name(tbtitle(1))
        wrt.WriteLine(wrtPopslt(strvset(5)))
        If a0.runpcsas Then
            ' The path ends in a backslash so that "&_workpath_&outfile..htm" resolves to a full
            ' path, e.g. outfile t1 gives <wkpath>\t1\t1.htm; the double dot is needed because the
            ' first dot only ends the macro variable reference.
            wrt.WriteLine("%let _workpath_=" & a0.wkpath & "\" _
                      & outfilename & "\;")
        Else
            ' With an empty _workpath_ the HTML file name stays relative to SAS's current folder.
            wrt.WriteLine("%let _workpath_=;")
        End If

        wrt.WriteLine("%let outfile=" & outfilename & ";")
        wrt.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        ' Embedded double quotes are doubled so the subset text stays one SAS string literal, e.g.
        ' a "b" becomes a ""b"".
        If strvset(5) > "" Then _
                wrt.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & strvset(5).Replace("""", """""") _
                              & """;QUIT;")
        wrt.WriteLine("PROC FACTOR DATA=" & a0.ssdname & " nfactors=" _
                      & strvset(4))
        wrt.WriteLine("     priors=" & strvset(1) & " msa scree residual preplot")
        wrt.WriteLine("     rotate=" & strvset(2) & " reorder plot")
        ' Only written when the name is non-blank, so the scores go to a dataset in library p only
        ' on request.
        If Trim(strvset(3)) > "" Then wrt.WriteLine("     OUT=p." & strvset(3))
        wrt.WriteLine("  ;")
        wrt.WriteLine(" VAR " & vlist2lines(strvset(0)) & ";")
        wrt.WriteLine("RUN;")
        wrt.WriteLine("ods html close;")
        wrt.Close()
    End Sub

    Public Sub wrt191(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim tbtitle() As String = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim strvset() As String = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim wrt As New System.IO.StreamWriter(outRfname, append)
        Dim outfilename As Object = allsubs.fname2name(tbtitle(1))
        ' Fields 4 and 3 select the chart family below, and this combination leads to the only
        ' branch that calls %ranks. The ranks and wordcnt control texts are written unless
        ' macros4Table already lists ranks as a whole word, which stops the definition being
        ' emitted twice.
        If strvset(4) = "T" And strvset(3) <> "T" Then
            If InStr(1, " " & macros4Table & " ", " ranks ", CompareMethod.Text) < 1 Then
                wrt.WriteLine(ranks.Text)
                wrt.WriteLine(wordcnt.Text)
            End If
        End If
        wrt.WriteLine(wrtPopslt(strvset(5)))


        ' The label and format text is built from the same three variable lists that the DATA step
        ' keeps.
        Dim strLable As String = wrtStr4lable(strvset(0) & " " & strvset(1) & " " & strvset(2))
        Dim strFmt() As String = Split(wrtStr4fmt(strvset(0) & " " & strvset(1) & " " & strvset(2)), vbTab)
        Dim strLableBefore As String = ""
        Dim strLableAfter As String = ""
        ' wrtStr4fmt's result is split at a tab: the first part goes before the DATA step and the
        ' second inside it after SET. With no tab, UBound is 0 and both parts stay empty.
        If UBound(strFmt) > 0 Then
            strLableBefore = strFmt(0)
            strLableAfter = strFmt(1)
        End If
        If strLableBefore > "" Then wrt.WriteLine(strLableBefore)
        wrt.WriteLine("DATA _tmpplot; set " & a0.ssdname & ";")
        wrt.WriteLine(strLableAfter)
        wrt.WriteLine(strLable)
        ' Only the y, x and by variables from fields 0 to 2 are kept in _tmpplot, so every chart
        ' below must draw on these lists.
        wrt.WriteLine(" keep " & strvset(0) & " " & strvset(1) & " " & strvset(2) & ";")
        wrt.WriteLine("RUN;")

        ' These calls come before the branches below, which loop over y and x using ny and nx and
        ' read bvar.
        setYvar(strvset(0))
        setXvar(strvset(1))
        setByvar(strvset(2))

        If a0.runpcsas Then
            wrt.WriteLine("%let _workpath_=" & a0.wkpath & "\" _
                      & outfilename & "\;")
        Else
            wrt.WriteLine("%let _workpath_=;")
        End If

        wrt.WriteLine("%let outfile=" & outfilename & ";")
        ' The HTML body goes to a temporary fileref and listing output is closed, so the graphs
        ' written as PNG into gpath are the lasting output; each graph's name= starts with
        ' &outfile, e.g. t1_age.
        wrt.WriteLine("filename dummyods temp;")
        wrt.WriteLine("goptions reset=all;")
        wrt.WriteLine("goptions DEVICE=png;")
        wrt.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        wrt.WriteLine("ods listing close;")

        ' Field 6 is written without added quotes, so it must carry its own SAS quoting; field 5
        ' is quoted here with embedded quotes doubled.
        wrt.WriteLine("title " & strvset(6) & ";")
        If strvset(5).Trim > "" Then wrt.WriteLine("title2 """ & strvset(5).Replace("""", """""") & """;")
        wrt.WriteLine("footnote h=0.9 justify=left")
        ' Double quotes let &_workdate_ resolve when the footnote is drawn.
        wrt.WriteLine("""Created on &_workdate_ with Empower(S) (www.statsvendor.example) utilizing SAS (SAS Institute, Inc.)"";")

        Dim yxSame As Integer = 0
        ' Field 8 is read only when y and x have the same count above one and field 8 exists. It
        ' is converted from text, and only the value 1 changes the loops: it pairs y(i) with x(i)
        ' alone, e.g. ny = nx = 3 gives 3 charts instead of 9.
        If ny = nx And ny > 1 _
            And UBound(strvset) > 7 Then yxSame = strvset(8)
        Dim floop1, floop2 As Integer
        floop1 = 0
        floop2 = 0
        If strvset(4) = "T" Then
            If Trim(strvset(1)) = "" Then
                'stack pie charts by y's, no loops by xb
                For i = 0 To ny - 1
                    ' setLvar is called with the current variable before nlg and lglbl are read
                    ' for the tick text.
                    setLvar(y(i))
                    Dim strtick As String = ""
                    For il = 0 To nlg - 1
                        ' Each level label is quoted and space-separated, e.g. labels No and Yes
                        ' give value=("No" "Yes").
                        strtick = strtick & " """ & lglbl(il) & """"
                    Next
                    wrt.WriteLine("axis1 value=(" & strtick.Trim & ") label=(""" & yb(i) & """ j=center);")
                    wrt.WriteLine("PROC GBARLINE DATA=_tmpplot;")
                    wrt.WriteLine("  BAR " & y(i) & " /discrete percent space=4 maxis=axis1" _
                                  & " name=""&outfile._" & y(i) & """;")
                    wrt.WriteLine("RUN;")

                    wrt.WriteLine("PROC GCHART data=_tmpplot;")
                    ' The pie uses the same name= as the bar chart just above it.
                    wrt.WriteLine(" PIE " & y(i) & " / name=""&outfile._" & y(i) & """")
                    wrt.WriteLine(" clockwise value = none slice=outside percent=outside;")
                    wrt.WriteLine("RUN;")
                Next
            ElseIf strvset(3) = "T" Then
                'stack pie charts by xb, with loops by y(s)
                For i = 0 To ny - 1
                    If yxSame = 1 Then
                        floop1 = i
                        floop2 = i
                    Else
                        floop1 = 0
                        floop2 = nx - 1
                    End If
                    For j = floop1 To floop2
                        wrt.WriteLine("PROC GCHART data=_tmpplot;")
                        ' group= draws one pie per x(j) value, two across, for this y and x pair.
                        wrt.WriteLine(" PIE " & y(i) & " / name=""&outfile._" & y(i) & "_" & x(j) & """")
                        wrt.WriteLine(" group=" & x(j))
                        wrt.WriteLine(" across=2 clockwise value = none slice=outside percent=outside;")
                        wrt.WriteLine("RUN;")
                        If bvar > "" Then
                            For jb = 1 To nbg
                                ' A fresh _tmpplot1 holds one by-group at a time. The group value
                                ' is written unquoted after "=", and title3 names the group for
                                ' the chart that follows.
                                wrt.WriteLine("DATA _tmpplot1;set _tmpplot; if " & bvar & "=" & bgp(jb - 1) & ";RUN;")
                                wrt.WriteLine("title3 """ & bvlbl & " = " & bglbl(jb - 1) & """;")
                                wrt.WriteLine("PROC GCHART data=_tmpplot1;")
                                wrt.WriteLine(" PIE " & y(i) & " / name=""&outfile._" & y(i) & "_" & x(j) & "_" & bvar & bgp(jb - 1) & """")
                                wrt.WriteLine(" group=" & x(j))
                                wrt.WriteLine(" across=2 clockwise value = none slice=outside percent=outside;")
                                wrt.WriteLine("RUN;")
                            Next
                        End If
                    Next
                Next
            Else
                For i = 0 To ny - 1
                    If yxSame = 1 Then
                        floop1 = i
                        floop2 = i
                    Else
                        floop1 = 0
                        floop2 = nx - 1
                    End If
                    For j = floop1 To floop2
                        setLvar(y(i))

                        'if dv is binary
                        wrt.WriteLine("%ranks(_tmpplot,var=" & x(j) & ",num=5,byvar=" & bvar & ",newvar=_tmpq5);")
                        wrt.WriteLine("axis1 value=(""Q1"" ""Q2"" ""Q3"" ""Q4"" ""Q5"") label=(""" & x(j) & " Quintiles"" j=center);")
                        ' The axis names the last level of y(i), the same level that _tmpy tests
                        ' against lgp(nlg - 1) below.
                        wrt.WriteLine("axis2 label=(""" & yb(i) & " = " & lglbl(nlg - 1) _
                                      & """);")

                        ' _tmpy is 1 when y(i) equals its last level and 0 otherwise, so the mean
                        ' bar is a proportion. For example, 40 of 200 rows in Q1 gives 0.2. This
                        ' step writes to _tmpplot1, so rows dropped for a missing y(i) stay in
                        ' _tmpplot for every later pair.
                        wrt.WriteLine("DATA _tmpplot1;set _tmpplot; _tmpy=(" & y(i) & "=" & lgp(nlg - 1) & ");if " & y(i) & "=. then delete;RUN;")
                        ' The sort by bvar then _tmpq5 is what the BY statement below needs when
                        ' bvar is set; when it is empty, only _tmpq5 is sorted.
                        wrt.WriteLine("PROC SORT DATA=_tmpplot1;BY " & bvar & " _tmpq5;RUN;")
                        wrt.WriteLine("PROC GBARLINE DATA=_tmpplot1;")
                        wrt.WriteLine("  BAR _tmpq5 /discrete sumvar=_tmpy mean space=4 maxis=axis1 raxis=axis2" _
                                      & " name=""&outfile._" & y(i) & "_" & x(j) & """;")
                        If bvar > "" Then
                            wrt.WriteLine("  BY " & bvar & ";")
                        End If
                        wrt.WriteLine("RUN;")
                    Next
                Next
            End If
        Else
            If Trim(strvset(1)) = "" Then

                For i = 0 To ny - 1

                    ' Numeric y with no x gives a histogram with a fitted normal curve and a
                    ' normal QQ plot; the QQ graph name gets a _QQ suffix so the two names differ.
                    wrt.WriteLine("PROC UNIVARIATE data=_tmpplot;")
                    wrt.WriteLine(" HISTOGRAM " & y(i) & " / normal name=""&outfile._" & y(i) & """;")
                    wrt.WriteLine(" QQPLOT " & y(i) & " / normal name=""&outfile._" & y(i) & "_QQ"";")
                    wrt.WriteLine("RUN;")

                Next
            ElseIf strvset(3) = "T" Then
                'boxplots for x, nbg*nlg bars
                For i = 0 To ny - 1
                    If yxSame = 1 Then
                        floop1 = i
                        floop2 = i
                    Else
                        floop1 = 0
                        floop2 = nx - 1
                    End If
                    For j = floop1 To floop2
                        setLvar(x(j))
                        Dim strtick As String = ""
                        If bvar = "" Then
                            For il = 0 To nlg - 1
                                strtick = strtick & " """ & lglbl(il) & """"
                            Next

                            wrt.WriteLine("axis1 value=(" & strtick.Trim & ") label=(""" & xb(j) & """ j=center);")
                            wrt.WriteLine("axis2 label=(""" & yb(i) & """ j=center);")
                            ' PROC BOXPLOT expects the data sorted by the group variable, so
                            ' _tmpplot is re-sorted for each x(j).
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY " & x(j) & ";RUN;")
                            wrt.WriteLine("PROC BOXPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & " * " & x(j) & " / haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & """;")
                            wrt.WriteLine("RUN;")
                        Else
                            ' Ticks are numbered across every by-group and level pair, by-group
                            ' first. For example nbg = 2 and nlg = 3 give tick=1 to tick=6, each
                            ' labelled with the group over the level.
                            Dim itick As Integer = 0
                            For jb = 0 To nbg - 1
                                For il = 0 To nlg - 1
                                    itick = itick + 1
                                    strtick = strtick & vbCrLf & "tick=" & itick _
                                        & " """ & bglbl(jb) & """ j=c """ & lglbl(il) & """"
                                Next
                            Next
                            wrt.WriteLine("axis1 value=(" & strtick.Trim & ") label=(""  "" j=center);")
                            wrt.WriteLine("axis2 label=(""" & yb(i) & """ j=center);")
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY " & bvar & " " & x(j) & ";RUN;")
                            ' _tmpx joins the by value and the x value into one group key, so a
                            ' single box plot shows every combination. This step rewrites _tmpplot
                            ' itself, and _tmpx is replaced on each pass.
                            wrt.WriteLine("DATA _tmpplot;SET _tmpplot; _tmpx=compress(" & bvar & "||" & x(j) & ");RUN;")
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY _tmpx;RUN;")
                            wrt.WriteLine("PROC BOXPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & " * _tmpx / haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & """;")

                            wrt.WriteLine("RUN;")
                        End If
                    Next
                Next
            Else
                'scatter plots of y vs x's
                For i = 0 To ny - 1
                    If yxSame = 1 Then
                        floop1 = i
                        floop2 = i
                    Else
                        floop1 = 0
                        floop2 = nx - 1
                    End If
                    For j = floop1 To floop2
                        wrt.WriteLine("axis1 label=(""" & xb(j) & """ j=center);")
                        wrt.WriteLine("axis2 label=(""" & yb(i) & """);")
                        If bvar = "" Then
                            ' rcclm95 and rlclm95 draw cubic and linear regression fits with 95%
                            ' confidence limits for the mean, and the two PROC GPLOT runs below
                            ' select them through =1 and =2.
                            wrt.WriteLine("symbol1 interpol=rcclm95 value=circle cv=darkred ci=black co=blue width=2;")
                            wrt.WriteLine("symbol2 interpol=rlclm95 value=circle cv=darkred ci=black co=blue width=2;")
                            ' With bvar empty, the BY list is just x(j) after a leading space.
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY " & bvar & " " & x(j) & ";RUN;")
                            wrt.WriteLine("PROC GPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & "*" & x(j) & "=1 /haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & """ regeqn;")
                            wrt.WriteLine("RUN;")
                            wrt.WriteLine("PROC GPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & "*" & x(j) & "=2 /haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & """ regeqn;")
                            wrt.WriteLine("RUN;")
                        Else
                            ' Plotting y*x=bvar draws one series per by-group. symbol1 and symbol2
                            ' are always set, and symbol3 to symbol5 are added only when nbg
                            ' exceeds 2, 3 and 4, so up to five groups get their own marker and
                            ' colour.
                            wrt.WriteLine("symbol1 interpol=rc value=circle   ci=red   width=2;")
                            wrt.WriteLine("symbol2 interpol=rc value=dot      ci=black width=2;")
                            If nbg > 2 Then wrt.WriteLine("symbol3 interpol=rc value=triangle ci=green width=2;")
                            If nbg > 3 Then wrt.WriteLine("symbol4 interpol=rc value=plus     ci=blue  width=2;")
                            If nbg > 4 Then wrt.WriteLine("symbol5 interpol=rc value=star     ci=brown width=2;")
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY " & bvar & " " & x(j) & ";RUN;")
                            wrt.WriteLine("PROC GPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & "*" & x(j) & "=" & bvar _
                                          & " /haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & "_" & bvar & """ regeqn;")
                            wrt.WriteLine("RUN;")

                            ' The same groups are plotted again with linear (rl) fits in place of
                            ' the cubic (rc) fits above.
                            wrt.WriteLine("symbol1 interpol=rl value=circle   ci=red   width=2;")
                            wrt.WriteLine("symbol2 interpol=rl value=dot      ci=black width=2;")
                            If nbg > 2 Then wrt.WriteLine("symbol3 interpol=rl value=triangle ci=green width=2;")
                            If nbg > 3 Then wrt.WriteLine("symbol4 interpol=rl value=plus     ci=blue  width=2;")
                            If nbg > 4 Then wrt.WriteLine("symbol5 interpol=rl value=star     ci=brown width=2;")
                            wrt.WriteLine("PROC SORT DATA=_tmpplot;BY " & bvar & " " & x(j) & ";RUN;")
                            wrt.WriteLine("PROC GPLOT DATA=_tmpplot;")
                            wrt.WriteLine("  PLOT " & y(i) & "*" & x(j) & "=" & bvar _
                                          & " /haxis=axis1 vaxis=axis2" _
                                          & " name=""&outfile._" & y(i) & "_" & x(j) & "_" & bvar & """ regeqn;")
                            wrt.WriteLine("RUN;")

                        End If
                    Next
                Next

            End If
        End If
        ' QUIT ends any graphics procedure still open from the loops above.
        wrt.WriteLine("QUIT;")

        wrt.WriteLine("ods html close;")
        wrt.WriteLine("ods listing;")
        ' All titles are cleared so the title2 and title3 set here do not carry into code written
        ' later to the same SAS session.
        wrt.WriteLine("title;title2;title3;")

        wrt.Close()
    End Sub

    ''' <summary>
    ''' Returns the name between the leading marker and the first "(" for a % call, or the first ";"
    ''' for a * line. For example, "%ranks(_tmpplot,...)" has "(" at position 7, giving Mid(2, 5) =
    ''' "ranks". It returns "" for blank input, other first characters, or a marker followed
    ''' straight by its terminator.
    ''' </summary>
    Public Function getmacroname(ByVal callStr As String) As String
        Dim theStr As String = Trim(callStr)
        If theStr = "" Then Return ""
        If Mid(theStr, 1, 1) = "%" Then
            Dim iloc As Integer = InStr(1, Trim(callStr), "(")
            If iloc > 2 Then
                Return Mid(theStr, 2, iloc - 2)
            Else
                Return ""
            End If
        ElseIf Mid(theStr, 1, 1) = "*" Then
            Dim iloc As Integer = InStr(1, Trim(callStr), ";")
            If iloc > 2 Then
                Return Mid(theStr, 2, iloc - 2)
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Each entry in a0.lstfunction is separated by "@". Its fields are separated by ";": the first
    ''' field is a macro name and the rest are further names to add with it. For example, an entry
    ''' "ranks;wordcnt" turns a request for ranks into the text of the ranks control and then the
    ''' wordcnt control.
    ''' </summary>
    Public Function wrtMacros(ByVal macStr As String) As String
        If Trim(macStr) = "" Then Return ""
        Dim bSaveSettings As Boolean = True


        Dim macs() As String = Split(a0.lstfunction, "@")

        ' Each banner piece is a complete SAS *...; comment statement, so the pieces are joined
        ' without line breaks.
        Dim strMacros As String = "***************** Regarding ALL Following SAS Macros *********************;"
        strMacros = strMacros & "**** COPYRIGHT (c) 2009 Contoso Analytics, ALL RIGHT RESERVED ***************;"
        strMacros = strMacros & "******************* www.statsvendor.example *********************************;"
        strMacros = strMacros & "**************************************************************************;"


        ' From here on an error on any statement, such as a name with no matching control, skips
        ' that statement and processing continues.
        On Error Resume Next
        Dim macsNum As Integer = UBound(macs)
        Dim filtercriteria As String
        filtercriteria = ""
        Dim macsplit() As String = Split(Trim(macStr), " ")
        Dim iplit As Integer = UBound(macsplit)
        For i = 0 To iplit
            If macsplit(i) > "" Then
                Dim ifind As Integer = 0

                For j = 0 To macsNum
                    Dim macsj() As String = Split(macs(j), ";")

                    ' The name match ignores case. All fields of the matching entry, including its
                    ' own name, are added unless filtercriteria already holds them as whole words,
                    ' and the first matching entry wins.
                    If StrComp(macsplit(i), macsj(0), CompareMethod.Text) = 0 Then
                        Dim usplit As Integer = UBound(macsj)
                        For k = 0 To usplit
                            If InStr(1, filtercriteria & " ", " " & macsj(k) & " ", CompareMethod.Text) <= 0 Then
                                filtercriteria = filtercriteria & " " & macsj(k)
                            End If
                        Next
                        ifind = 1
                        Exit For
                    End If
                Next
                ' A requested name with no entry in the list is passed through as-is, so its
                ' control text is looked up directly.
                If ifind = 0 Then
                    filtercriteria = filtercriteria & " " & macsplit(i)
                End If
            End If
        Next
        filtercriteria = Trim(filtercriteria)
        If filtercriteria > "" Then
            Dim mactmp() As String = Split(filtercriteria)
            Dim mactmpn As Integer = UBound(mactmp)
            For im = 0 To mactmpn
                ' Each name is used as a key into the form's Controls collection, and that
                ' control's Text is added on a new line.
                strMacros = strMacros & vbCrLf & Controls(mactmp(im)).Text
            Next


        End If

        Return strMacros
    End Function
    ''' <summary>
    ''' macros4Table is padded with spaces before the case-insensitive search, so only whole names
    ''' match. For example, "ranks" is not found inside "myranks" and is added to the list.
    ''' </summary>
    Public Sub addMacros4Table(ByVal sasStr As String)
        On Error Resume Next
        Dim macroname As String = Trim(getmacroname(sasStr))
        If macroname > "" Then
            If InStr(1, " " & macros4Table & " ", " " & macroname & " ", CompareMethod.Text) <= 0 Then
                macros4Table = macros4Table & " " & macroname
            End If
        End If
    End Sub

    ''' <summary>
    ''' When chkComment is set, a line starting with * after trimming is dropped entirely.
    ''' </summary>
    Private Function str2lines(ByVal theStr As String, ByVal chkComment As Boolean) As String

        If chkComment Then
            If Mid(Trim(theStr), 1, 1) = "*" Then Return ""
        End If

        Dim slen As Integer = Len(theStr)
        If slen <= 80 Then Return theStr

        Dim str4tmp As String = ""
        Do While slen > 80
            ' The break point is the first space at or after column 70. The first piece keeps that
            ' space, and the remainder starts from it, so each pass shortens the text by at least
            ' 69 characters. For example, 100 characters with a space at 75 give a 75-character
            ' line followed by a 26-character line.
            Dim i As Integer = InStr(70, theStr, " ")
            If i > 0 Then
                If str4tmp > "" Then
                    str4tmp = str4tmp & vbCrLf & Mid(theStr, 1, i)
                Else
                    str4tmp = Mid(theStr, 1, i)
                End If
                theStr = Mid(theStr, i)
                slen = Len(theStr)
                If slen <= 80 And slen > 0 Then
                    str4tmp = str4tmp & vbCrLf & theStr
                    Exit Do
                End If
            Else
                ' With no space at or after column 70, the rest of the text is added unsplit even
                ' when it is longer than 80 characters.
                If str4tmp > "" Then
                    str4tmp = str4tmp & vbCrLf & theStr
                Else
                    str4tmp = theStr
                End If
                Exit Do
            End If
        Loop
        Return str4tmp
    End Function


End Class
