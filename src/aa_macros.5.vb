Imports System.IO
Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------
    '-           Section 13 REPORTS macros
    '---------------------------------------------------------
    '13.2
    '13.2.1 Pairwise correlation
    Public Sub wrt132(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 13, table 2.1)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String
        Dim vset() As String    'Variable sets for the macro
        ' Both records are split on NUL characters. Field 1 of the title gives the output name,
        ' and each method reads vset fields by position, so the meaning of an index differs from
        ' method to method.
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)
        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)

        Dim outFname As Object
        outFname = fname2name(tmp(1))
        'Add POPSLT macro
        If Trim(vset(1)) = "" Then vset(1) = vset(0)
        ' Field 4 holds the subset condition. It is passed to POPSLT and also echoed in the output
        ' when it is nonblank.
        oFile.WriteLine(wrtPopslt(vset(4)))

        ' BY processing needs the data sorted by the subgroup variables first. The same sort comes
        ' before every BY statement in this file.
        If Trim(vset(2)) > "" Then oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(2) & ";RUN;")

        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        ' The double dot is needed because the first dot ends the macro variable name, so
        ' "&outfile..htm" resolves to the name plus ".htm". When _workpath_ is empty, the file
        ' goes to the SAS session's current folder.
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(4) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(4).Replace("""", """""") & """;QUIT;")

        oFile.WriteLine("PROC FREQ DATA=" & a0.ssdname & ";")
        ' Crossing two parenthesised lists makes PROC FREQ build one table for every pair, e.g. (a
        ' b)*(c d) gives a*c, a*d, b*c and b*d.
        oFile.WriteLine(" TABLE (" & vset(0) & ")*(" & vset(1) & ")/plcorr;")
        If Trim(vset(2)) > "" Then oFile.WriteLine("  BY " & vset(2) & ";")
        oFile.WriteLine("RUN;")

        oFile.WriteLine("ods html close;")
        oFile.Close()
    End Sub

    '13.2.2 Intraclass correlation - METHOD
    Public Sub wrt133(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 13, table 3.1)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(6)))
        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(6) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(6).Replace("""", """""") & """;QUIT;")

        oFile.WriteLine("%s4_icc(data=" & a0.ssdname & ",id=" & vset(1) & ",byvar=" & vset(2) & ",")
        oFile.WriteLine(" rater=" & vset(3) & ",nrater=" & vset(5) & ",mltobs=" & vset(4) & ",")
        oFile.WriteLine(" var=" & vlist2lines(vset(0)) & ",")
        oFile.WriteLine(" print=2)")

        oFile.WriteLine("ods html close;")
        oFile.Close()
    End Sub

    '14.1
    '14.1.1 Fixed effects ANOVA - METHOD
    Public Sub wrt141(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 15, table 1.4, table number from Section 14, table 1.1)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String     'Temporary variable
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(8)))

        'Add sort procedure if there are multiple lines for each subject
        If Trim(vset(2)) > "" Then oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(2) & ";RUN;")

        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(8) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(8).Replace("""", """""") & """;QUIT;")

        'PROC GENMOD statement
        If StrComp(vset(3), "binomial", CompareMethod.Text) = 0 Then
            oFile.WriteLine("PROC GENMOD DATA=" & a0.ssdname & " descending;")
        Else
            oFile.WriteLine("PROC GENMOD DATA=" & a0.ssdname & ";")
        End If
        ' The repeated-measures subject variable is put in CLASS because REPEATED SUBJECT=
        ' requires a classification variable.
        If Trim(vset(7) & vset(5)) > "" Then oFile.WriteLine("  CLASS " & vlist2lines(vset(7) & " " & vset(5)) & ";")
        oFile.WriteLine("  MODEL " & vset(0) & "=" & vlist2lines(vset(1)))
        oFile.WriteLine("     /dist=" & vset(3) & " link=" & vset(4) & ";")

        'Add subject option depending on REPEATED
        If Trim(vset(5)) > "" Then oFile.WriteLine("    repeated subject=" & vset(5) & "/ type=" & vset(6) & ";")
        If Trim(vset(2)) > "" Then oFile.WriteLine("  BY " & vset(2) & ";")
        oFile.WriteLine("OUTPUT OUT=_tmppred PRED=_tmppred;")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("ods html close;")

        'Add univariate analysis for the predictions
        oFile.WriteLine("data _tmppred;set _tmppred;_tmpresd=" & vset(0) & "-_tmppred;label _tmpresd=""" & vset(0) & " residual"";RUN;")
        ' The HTML body goes to a temporary file, so the only output kept in _workpath_ is the PNG
        ' residual plots named after outfile.
        oFile.WriteLine("FILENAME dummyods temp;")
        oFile.WriteLine("GOPTIONS device=png;")
        oFile.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        oFile.WriteLine("PROC UNIVARIATE DATA=_tmppred;")
        oFile.WriteLine(" HISTOGRAM _tmpresd /normal name=""&outfile._residual"";")
        oFile.WriteLine(" qqplot _tmpresd /name=""&outfile._residual"";")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("PROC GPLOT DATA=_tmppred; ")
        oFile.WriteLine(" PLOT _tmpresd*_tmppred /name=""&outfile._residual"";")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("QUIT;")
        oFile.WriteLine("ods html close;")
        ' The work data set is deleted so that a script appended after this one does not find a
        ' leftover _tmppred.
        oFile.WriteLine("proc datasets nolist nodetails; delete _tmppred; run;")

        oFile.Close()
    End Sub

    '14.1.2
    '14.1.2.1 Additive GAMs - METHOD
    Public Sub wrt142(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 16, table 1.4, table number from Section 14, table 1.2)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String     'Temporary variable
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)
        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)

        '---Variable names
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'vset are seperated with SPACE therefore have to be re-set before the macro is builded using vset
        Dim xv(), xdf() As String
        ' xv and xdf are paired by position, so each X variable needs a df entry at the same
        ' index.
        xv = Split(vset(1), " ") 'X variables
        xdf = Split(vset(2), " ") 'df of the X splines

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(8)))

        'Add sort procedure if there are multiple lines for each subject
        If Trim(vset(4)) > "" Then oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(4) & ";RUN;")

        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If

        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(8) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(8).Replace("""", """""") & """;QUIT;")

        'PROC GAM statement
        oFile.WriteLine("PROC GAM DATA=" & a0.ssdname & ";")
        If Trim(vset(7)) > "" Then oFile.WriteLine("  CLASS " & vset(7) & ";")
        oFile.WriteLine("  MODEL " & vset(0) & "=")
        If Trim(vset(3)) > "" Then oFile.WriteLine("    PARAM(" & vlist2lines(vset(3)) & ")")
        Dim str1 As String
        str1 = ""
        For i = 0 To UBound(xv)
            str1 = "spline(" & xv(i)
            ' A df of 0 leaves out df= so that method=GCV picks the smoothness. Example: "age bmi"
            ' with "0 3" gives spline(age) and spline(bmi,df=3).
            If xdf(i) = 0 Then
                str1 = str1 & ")"
            Else
                str1 = str1 & ",df=" & xdf(i) & ")"
            End If
            oFile.WriteLine("    " & str1)
        Next i
        oFile.WriteLine("     /dist=" & vset(5) & " method=GCV;")
        If Trim(vset(4)) > "" Then oFile.WriteLine("  BY " & vset(4) & ";")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("ods html close;")
        oFile.Close()
    End Sub

    '14.1.3
    '14.1.3.2 Linear mixed effects model - METHOD
    Public Sub wrt143(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 17, table 1.4, table number from Section 14, table 1.3)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String     'Temporary variable
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(9)))

        'Add sort procedure if there are multiple lines for each subject
        If Trim(vset(4)) > "" Then oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(4) & ";RUN;")

        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If

        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(9) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(9).Replace("""", """""") & """;QUIT;")

        ''PROC MIXED statement
        oFile.WriteLine("PROC MIXED DATA=" & a0.ssdname & " METHOD=" & vset(1) & ";")
        ' The subject variable is always in CLASS because RANDOM uses it as SUB=.
        oFile.WriteLine("  CLASS " & vset(5) & " " & vlist2lines(vset(8)) & ";")
        oFile.WriteLine("  model " & vset(0) & "=" & vlist2lines(vset(2)) & " /s;")
        Dim str1 As String
        str1 = vset(3)
        ' A value of 1 in field 6 adds a random intercept. With no intercept and no random
        ' effects, the RANDOM statement is left out and only fixed effects are fitted.
        If vset(6) = 1 Then str1 = "int " & str1
        If Trim(str1) > "" Then
            oFile.WriteLine("  random " & str1)
            oFile.WriteLine("         / sub=" & vset(5) & " type=" & vset(7) & " s;")
        End If
        If Trim(vset(4)) > "" Then oFile.WriteLine("  BY " & vset(4) & ";")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("ods html close;")
        oFile.Close()
    End Sub

    '14.1.3
    '14.1.3.4 Linear mixed effects model - METHOD
    Public Sub wrt144(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 17, table 1.6 via Section 14, table 1.4)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(8)))
        Dim str1 As String
        str1 = ""
        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(8) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(8).Replace("""", """""") & """;QUIT;")
        ' The HTML file is closed before the macro call, because the macro writes its own file,
        ' named by outhtml.
        oFile.WriteLine("ods html close;")
        ' Field 6 chooses the macro: 0 means s5_mixrdm and anything else means s5_mixpfl.
        If vset(6) = 0 Then
            str1 = "%s5_mixrdm("
        Else
            str1 = "%s5_mixpfl("
        End If
        str1 = str1 & a0.ssdname
        str1 = str1 & ",y=" & vset(0)
        str1 = str1 & ",time=" & vset(2)
        str1 = str1 & ",group=" & vset(1)
        str1 = str1 _
                & "  ,adjvar=" & vlist2lines(vset(3))
        str1 = str1 _
            & "  ,class=" & vlist2lines(vset(7))
        str1 = str1 _
            & "  ,subject=" & vset(5)
        str1 = str1 & "  ,outhtml=" & outFname & ".htm"

        '----subgroup variable---
        If Trim(vset(4)) = "" Then
            'No by statement
            oFile.WriteLine(str1 & ",append=2);")
        Else
            ' setByvar fills bvar, bgp and nbg, and the loop below reads them. nbg must be at
            ' least 1, or bgp(nbg - 1) is out of range.
            setByvar(vset(4))
            ' One call is written per subgroup. Every call but the last passes append=1 and the
            ' last passes append=2, which matches the single call written when there is no
            ' subgroup.
            For i = 0 To nbg - 2
                oFile.WriteLine(str1 & ",where=" & bvar & "=" & bgp(i) & ",append=1);")
            Next i
            oFile.WriteLine(str1 & ",where=" & bvar & "=" & bgp(nbg - 1) & ",append=2);")
        End If

        oFile.Close()
    End Sub

    '14.1.7.1 Cox Regression Model
    Public Sub wrt145(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim tmp() As String     'Temporary variable
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(5)))
        'Add COMPLETE macro for categorical X variables
        oFile.WriteLine(wrtCompleteObs(vset(0) & " " & vset(1) & " " & vset(2)))

        'Set x variable list
        setXvar(vset(1))

        'Create the x variables to be included in the model
        'xList:        x variables included in the model
        'xMacro:       x macro for in the bane's @Set command
        Dim xList As String
        Dim xMacro As String
        xList = ""
        xMacro = ""
        For i = 0 To nx - 1
            Dim tmp1() As String
            tmp1 = Split(a0.vtxt(varname2varid(x(i))), vbNullChar)
            ' Variables whose field 1 in vtxt is above 2 get one 0/1 indicator per listed level
            ' instead of entering the model directly.
            If tmp1(1) > 2 Then
                'Categorical variable
                Dim tmp2() As String
                tmp2 = Split(tmp1(2), vbTab)
                ' Indicators start at index 1, so entry 0 of the tab list never gets one. Example:
                ' x "grp" with entries {e0, "1", "2"} gives grp_1=(grp=1); and grp_2=(grp=2);.
                For j = 1 To UBound(tmp2)
                    xList = xList & " " & x(i) & "_" & tmp2(j)
                    xMacro = xMacro & vbCrLf & "  " & x(i) & "_" & tmp2(j) & "=(" & x(i) & "=" & tmp2(j) & ");"
                Next j
            Else
                xList = xList & " " & x(i)
            End If
        Next i
        xList = Trim(xList)

        'Sort first
        oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(2) & " " & vset(3) & ";RUN;")

        'Create time variable for PROC PHREG
        oFile.WriteLine("DATA " & a0.ssdname & ";set " & a0.ssdname & ";")
        ' Outcome 1 gets the earlier time and outcome 0 the later one. With STRATA on the matching
        ' variable and ties=discrete, this is the usual PHREG form of conditional logistic
        ' regression. Any outcome other than 0 or 1 leaves _time missing, and PHREG drops that
        ' row.
        oFile.WriteLine("  if " & vset(0) & "=1 then _time=1;if " & vset(0) & "=0 then _time=2;")
        ' The indicator assignments must run in this DATA step so the variables exist before PHREG
        ' names them in xList.
        oFile.WriteLine("  " & xMacro)
        oFile.WriteLine("RUN;")

        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(5) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(5).Replace("""", """""") & """;QUIT;")


        'PROC PHREG statement
        oFile.WriteLine("PROC PHREG DATA=" & a0.ssdname & ";")
        ' The (0) marks outcome 0 as censored.
        oFile.WriteLine("  MODEL _time*" & vset(0) & "(0)=" & vlist2lines(xList))
        oFile.WriteLine("     /ties=discrete risklimits;")
        oFile.WriteLine("  STRATA " & vset(3) & ";")

        If Trim(vset(2)) > "" Then oFile.WriteLine("  BY " & vset(2) & ";")
        oFile.WriteLine("RUN;")
        oFile.WriteLine("ods html close;")
        oFile.Close()

    End Sub

    '14.1.7.3 Robust Regression
    Public Sub wrt146(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 17, table 1.6 via Section 14, table 1.4)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add popslt% macro
        oFile.WriteLine(wrtPopslt(vset(7)))
        'Add sort procedure if there are multiple lines for each subject
        If Trim(vset(2)) > "" Then oFile.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & vset(2) & ";RUN;")

        'Set _workpath_
        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If
        oFile.WriteLine("%let outfile=" & outFname & ";")
        oFile.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If vset(7) > "" Then oFile.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & vset(7).Replace("""", """""") & """;QUIT;")

        oFile.WriteLine("PROC ROBUSTREG DATA=" & a0.ssdname & " plots=all;")
        If Trim(vset(3)) > "" Then oFile.WriteLine("  CLASS " & vlist2lines(vset(3)) & ";")
        oFile.WriteLine("  MODEL " & vset(0) & "=" & vlist2lines(vset(1)))
        oFile.WriteLine("     / diagnostics leverage;")
        If Trim(vset(4)) > "" Then oFile.WriteLine("  ID " & vset(4) & ";")
        If Trim(vset(2)) > "" Then oFile.WriteLine("  BY " & vset(2) & ";")
        oFile.WriteLine("  OUTPUT OUT=_tmppred R=_tmpresd P=_tmppred OUTLIER=_tmpoutlier;")

        oFile.WriteLine("RUN;")
        oFile.WriteLine("ods html close;")

        'Add univariate analysis for the predictions
        oFile.WriteLine("data _tmppred;set _tmppred; if _tmpoutlier=. then delete; run;")
        oFile.WriteLine("filename dummyods temp;")
        oFile.WriteLine("goptions dev=png;")
        oFile.WriteLine("symbol1 value=circle color=dark;")
        oFile.WriteLine("symbol2 value=dot color=red;")
        oFile.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        ' Points are grouped by the outlier flag, so the SYMBOL statements above set how each flag
        ' value is drawn.
        oFile.WriteLine("proc gplot data=_tmppred; plot _tmpresd*_tmppred=_tmpoutlier /name=""&outfile._residual"";run;")
        oFile.WriteLine("quit;")
        oFile.WriteLine("ods html close;")
        ' The work data set is deleted for the same reason as in the GENMOD script.
        oFile.WriteLine("proc datasets nolist nodetails; delete _tmppred; run;")


        oFile.Close()
    End Sub

    '15.2
    '15.2.1 Kaplan-Meier survival estimate
    Public Sub wrt152(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        'tableNumber           : Table number for the macro spec. (Section 18, table 2.1, table number from Section 15, table 2.1)
        'outRfname             : Name of the output files SAS program
        'append                : Indicator (True) to append macro in the output file

        Dim tmp() As String     'Temporary variable
        Dim vset() As String    'Variable sets for the macro
        tmp = Split(a0.strtbtitle(tableNumber), vbNullChar)
        vset = Split(a0.strtbvset(tableNumber), vbNullChar)

        'Open output file
        Dim oFile As New System.IO.StreamWriter(outRfname, append)
        Dim outFname As Object
        outFname = fname2name(tmp(1))

        'Add POPSLT macro
        oFile.WriteLine(wrtPopslt(vset(3)))

        'Subgroup variable
        setXvar(vset(1))
        ' setByvar supplies the strata variable, its label and one label per subgroup.
        setByvar(vset(2))

        If a0.runpcsas Then
            oFile.WriteLine("%let _workpath_=" & a0.wkpath & "\" & outFname & "\;")
        Else
            oFile.WriteLine("%let _workpath_=;")
        End If

        'MACRO call
        oFile.WriteLine("%s6_km(data=" & a0.ssdname & ",outcome=" & vset(0) & ",time=" & vset(1) & ",")
        oFile.WriteLine(" strata=" & bvar & ",stlbl=""" & bvlbl & """,")
        ' Subgroup labels go out as t1, t2 and so on, numbered from 1, in the order of bglbl.
        For i = 0 To If(bvar = "", 0, nbg) - 1 ' no labels without a strata variable
            oFile.WriteLine(" t" & i + 1 & "=""" & bglbl(i) & """,")
        Next i
        oFile.WriteLine(" xlabel=""" & xb(0) & """,")
        ' The subset is passed to the macro here as well as to POPSLT. No ODS statement is
        ' written, because the macro receives outfile and writes its own output.
        oFile.WriteLine(" where=" & vset(3) & ",")
        oFile.WriteLine(" outfile=" & outFname & ");")
        oFile.Close()
    End Sub

End Class
