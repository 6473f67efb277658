' Builds SAS program text for several analyses and writes it to a text file. Each Sub reads one
' table's title and variable settings, opens a StreamWriter on the output path, and writes the
' statements in order: a subset step from wrtPopslt, macro variables for the work path and output
' name, an ODS HTML section with the analysis procedures, and, for the t-test, ANOVA and
' correlation writers, a second ODS section that draws plots from a temporary _tmpplot dataset and
' then deletes it. wrt112 and wrt113 may overwrite fields such as ny, y, yb, lvar, nlg and lglbl
' before their plotting code runs.
Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''' t-test (multiple groups)
    Sub wrt112(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Both settings strings are Chr(0)-separated. Here svset(0) feeds the VAR list, svset(1)
        ' the CLASS variable, svset(2) the BY variable and svset(5) the subset text; stitle(1)
        ' supplies the output name.
        Dim stitle() As String = Split(a0.strtbtitle(tableNumber), Chr(0))
        Dim svset() As String = Split(a0.strtbvset(tableNumber), Chr(0))
        ''' open output file 
        Dim bw As New System.IO.StreamWriter(outRfname, append)
        ''' write macro name 
        Dim outmacro = fname2name(stitle(1))
        bw.WriteLine(wrtPopslt(svset(5)))
        ' These calls come before the branches and plotting code that read ny, y, yb, lvar and
        ' bvar, and nothing earlier in this method sets those values.
        setLvar(svset(1).Trim) : setByvar(svset(2).Trim) : setYvar(svset(0).Trim)
        ' When runpcsas is false the macro variable is empty, so &_workpath_ adds nothing to the
        ' HTML or graphics paths.
        If a0.runpcsas Then bw.WriteLine("%let _workpath_=" + a0.wkpath + "\" & outmacro & "\;") Else bw.WriteLine("%let _workpath_=;")
        bw.WriteLine("%let outfile=" & outmacro & ";")
        ' In "&outfile..htm" the first period ends the macro reference, so an outfile of t1
        ' resolves to t1.htm.
        bw.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        ' Embedded double quotes are doubled so the subset text stays inside the SAS quoted
        ' string.
        If svset(5) > "" Then bw.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & svset(5).Replace("""", """""") & """;QUIT;")
        '''''''''' sort data if by variable is defined
        If Trim(svset(2)) > "" Then bw.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & svset(2) & ";RUN;")
        '''''''''' 
        If svset(1).Trim > "" Then
            ' t-test with a class variable
            bw.WriteLine("PROC TTEST DATA=" & a0.ssdname & ";")
            bw.WriteLine("  CLASS " & svset(1) & ";")
            bw.WriteLine("  VAR " & vlist2lines(svset(0)) & ";")
            ' The BY statement depends on the PROC SORT written above, which uses the same
            ' svset(2) condition.
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")
        ElseIf ny = 2 Then
            ''' t-test with class variable defined as the difference
            bw.WriteLine("PROC IML;reset nocenter;print ""Paired T-Test using the difference of the two variables"";QUIT;")
            ' This branch runs when there is no class variable and ny is 2. It rewrites the
            ' dataset in place, adding _diff as y(0) minus y(1) for a paired test.
            bw.WriteLine("DATA " & a0.ssdname & ";SET " & a0.ssdname & ";")
            bw.WriteLine("  _diff = " & y(0) & "-" & y(1) & ";RUN;")
            bw.WriteLine("PROC TTEST DATA=" & a0.ssdname & ";VAR _diff;")
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")
            '''
            bw.WriteLine("PROC IML;reset nocenter;print ""Non-paired T-Test comparing the two variables"";QUIT;")

            ' Format values 0 and 1 display the two variables' labels yb(0) and yb(1) in the
            ' output.
            bw.WriteLine("PROC format; value _grpfmt 0=""" & yb(0) & """ 1=""" & yb(1) & """;RUN;")
            bw.WriteLine("DATA " & a0.ssdname & ";SET " & a0.ssdname & ";")
            ' Each input row is written twice, once per variable, so 50 rows become 100 rows with
            ' _group 0 or 1. This stacked dataset replaces the original, and the plotting code
            ' below reads it.
            bw.WriteLine("  _depvar= " & y(0) & "; _group=0;output;")
            bw.WriteLine("  _depvar= " & y(1) & "; _group=1;output;")
            bw.WriteLine("Label _group = ""The variable: 0=" & yb(0) & " 1=" & yb(1) & """;")
            bw.WriteLine("format _group _grpfmt.;")
            bw.WriteLine("RUN;")
            ' t-test not paired data
            If Trim(svset(2)) > "" Then bw.WriteLine("PROC SORT;  BY " & svset(2) & ";RUN;")
            ' CLASS _group compares the y(0) values against the y(1) values as two independent
            ' samples.
            bw.WriteLine("PROC TTEST DATA=" & a0.ssdname & ";VAR _depvar;CLASS _group;")
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")
            ' The plotting code is repointed at the stacked data: one boxplot of _depvar over
            ' _group, with the two variable labels as tick values. These names are not declared in
            ' this method, so the new values remain after it returns.
            lvar = "_group" : nlg = 2 : lglbl = Split(yb(0) & vbTab & yb(1), vbTab) : lvlbl = "The variable"
            ny = 1 : yb(0) = "The value of " & y(0) & " and " & y(1) : y(0) = "_depvar"
        End If
        ' Closes the results HTML before the graphics section opens a separate destination.
        bw.WriteLine("ods html close;")

        ' With no BY variable, bvar is empty and the sort is by lvar alone. This order determines
        ' the order of boxes that the tick labels below must match.
        bw.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & bvar & " " & lvar & ";RUN;")
        bw.WriteLine("DATA _tmpplot;SET " & a0.ssdname & ";")
        ' Rows with a missing numeric group value are dropped so they do not form a box.
        bw.WriteLine("  if " & lvar & "=. then delete;")
        If bvar > "" Then
            bw.WriteLine("  if " & bvar & "=. then delete;")
            ' Concatenating the BY and group values gives one category per pair. For example, BY
            ' value 1 and group 2 give "12", so each combination gets its own box.
            bw.WriteLine("  _tmpx=compress(" & bvar & "||" & lvar & ");")
        Else
            bw.WriteLine("  _tmpx=compress(" & lvar & ");")
        End If
        bw.WriteLine("RUN;")
        ' The HTML page goes to a temporary file, while the PNG images are written to gpath under
        ' the work path.
        bw.WriteLine("FILENAME dummyods temp;")
        bw.WriteLine("GOPTIONS device=png;")
        bw.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        '''''''''''''''''' use tick mark for x-axis tick values
        Dim s As String = ""
        If bvar = "" Then
            For i = 0 To nlg - 1
                s = s & " """ & lglbl(i) & """"
            Next
            ' The labels are listed in lglbl order, one per box.
            bw.WriteLine("axis1 value=(" & s.Trim & ") label=(""" & lvlbl & """ j=center);")
        Else
            Dim k As Integer = 0
            ' Ticks are numbered with BY groups outer and levels inner, matching the sort order.
            ' With nbg=2 and nlg=3, k runs from 1 to 6, and tick 4 shows bglbl(1) above lglbl(0).
            For i = 0 To nbg - 1
                For j = 0 To nlg - 1
                    k = k + 1
                    s = s & vbNewLine & "tick=" & k & " """ & bglbl(i) & """ j=c """ & lglbl(j) & """"
                Next j
            Next i
            bw.WriteLine("axis1 value=(" & s.Trim & ") label=(""  "" j=center);")
        End If
        ' One boxplot per dependent variable, each named with outfile plus the variable name.
        For jj = 0 To ny - 1
            bw.WriteLine("axis2 label=(""" & yb(jj) & """ j=center);")
            bw.WriteLine("PROC BOXPLOT DATA=_tmpplot;")
            bw.WriteLine("  PLOT " & y(jj) & " * _tmpx / haxis=axis1 vaxis=axis2 name=""&outfile._" & y(jj) & """;")
            bw.WriteLine("RUN;")
        Next
        bw.WriteLine("QUIT;")
        bw.WriteLine("ods html close;")
        ' Removes the temporary plot dataset; the analysis dataset keeps any changes made above.
        bw.WriteLine("proc datasets nolist nodetails; delete _tmpplot; run;")
        bw.Close()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''
    Sub wrt113(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' The layout matches wrt112: svset(0) holds the dependent variables, svset(1) and svset(2)
        ' hold the factors or BY variable, and svset(5) holds the subset.
        Dim stitle() As String = Split(a0.strtbtitle(tableNumber), Chr(0))
        Dim svset() As String = Split(a0.strtbvset(tableNumber), Chr(0))
        ''' open output file 
        Dim bw As New System.IO.StreamWriter(outRfname, append)
        ''' write macro name 
        Dim outmacro = fname2name(stitle(1))
        '''''''''' 
        Dim modvar As String = Trim(svset(1) & " " & svset(2))
        Dim modvar2 As String = ""
        ' With svset(1)="trt" and svset(2)="sex", modvar is "trt sex" and modvar2 is "trt*sex".
        ' With no second factor, modvar2 stays empty and only the main-effects model is written.
        If Trim(svset(2)) > "" Then modvar2 = Trim(svset(1) & "*" & svset(2))
        bw.WriteLine(wrtPopslt(svset(5)))
        setLvar(svset(1).Trim) : setByvar(svset(2).Trim) : setYvar(svset(0).Trim)
        If a0.runpcsas Then bw.WriteLine("%let _workpath_=" + a0.wkpath + "\" & outmacro & "\;") Else bw.WriteLine("%let _workpath_=;")
        bw.WriteLine("%let outfile=" & outmacro & ";")
        bw.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If svset(5) > "" Then bw.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & svset(5).Replace("""", """""") & """;QUIT;")
        '''''''''' anova
        If svset(1).Trim > "" Then
            ' Group means are printed per class combination before the ANOVA.
            bw.WriteLine("PROC means DATA=" & a0.ssdname & ";var " & svset(0) & ";class " & modvar & ";RUN;")
            bw.WriteLine("PROC ANOVA DATA=" & a0.ssdname & ";")
            bw.WriteLine("  CLASS " & modvar & ";")
            bw.WriteLine("  MODEL " & svset(0) & "=" & modvar & ";")
            bw.WriteLine("RUN;")
            ' The second model's right side contains only the cross term, fitted with the same
            ' CLASS list.
            If modvar2 > "" Then
                bw.WriteLine("PROC ANOVA DATA=" & a0.ssdname & ";")
                bw.WriteLine("  CLASS " & modvar & ";")
                bw.WriteLine("  MODEL " & svset(0) & "=" & modvar2 & ";")
                bw.WriteLine("RUN;")
            End If
        ElseIf ny > 1 Then
            ' This branch runs with no class variable and more than one dependent variable;
            ' svset(2) then acts only as a grouping variable for means and BY processing.
            bw.WriteLine("PROC means  DATA=" & a0.ssdname & ";var " & svset(0) & ";")
            If Trim(svset(2)) > "" Then bw.WriteLine(" class " & svset(2) & ";")
            bw.WriteLine("RUN;")

            ' One format value per variable. With ny=3, 0, 1 and 2 map to yb(0), yb(1) and yb(2).
            bw.WriteLine("PROC format; value _grpfmt ")
            For jj = 0 To ny - 1
                bw.WriteLine("  " & jj & "=""" & yb(jj) & """")
            Next jj
            bw.WriteLine(";RUN;")
            ' for group means
            bw.WriteLine("DATA " & a0.ssdname & ";SET " & a0.ssdname & "; _tmpid = _N_;RUN;")
            bw.WriteLine("DATA " & a0.ssdname & ";SET " & a0.ssdname & ";")
            ' Each row emits ny rows. For example, 10 rows with ny=3 become 30 rows, with _group 0
            ' to 2 and _tmpid 1 to 10.
            For jj = 0 To ny - 1
                bw.WriteLine("  _depvar= " & y(jj) & "; _group=" & jj & ";output;")
            Next jj
            bw.WriteLine("format _group _grpfmt.;")
            bw.WriteLine("RUN;")
            ' one way anova
            If Trim(svset(2)) > "" Then bw.WriteLine("PROC SORT;  BY " & svset(2) & ";RUN;")
            bw.WriteLine("PROC IML;reset nocenter;print ""One way ANOVA"";QUIT;")
            ' The one-way model compares the stacked variables' values as groups.
            bw.WriteLine("PROC anova DATA=" & a0.ssdname & ";CLASS _group; MODEL _depvar = _group;")
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")
            ' two way anova
            bw.WriteLine("PROC IML;reset nocenter;print ""Two way ANOVA"";QUIT;")
            ' Adding _tmpid as a second factor treats each original row as a block across the
            ' variables.
            bw.WriteLine("PROC anova DATA=" & a0.ssdname & ";CLASS _group _tmpid; MODEL _depvar = _group _tmpid;")
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")

            Dim tmps As String
            ' As in wrt112, the shared plotting state is rewritten so one boxplot of _depvar is
            ' drawn over _group, with the ny variable labels joined by tabs and split back into
            ' lglbl.
            lvar = "_group" : nlg = ny : tmps = yb(0)
            For jj = 1 To ny - 1
                tmps = tmps & vbTab & yb(jj)
            Next
            lglbl = Split(tmps, vbTab) : lvlbl = "The variable"
            ny = 1 : yb(0) = "The value of listed variables" : y(0) = "_depvar"
        End If
        bw.WriteLine("ods html close;")

        ' The plotting steps are the same as in wrt112 and use the state set above.
        bw.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & bvar & " " & lvar & ";RUN;")
        bw.WriteLine("DATA _tmpplot;SET " & a0.ssdname & ";")
        bw.WriteLine("  if " & lvar & "=. then delete;")
        If bvar > "" Then
            bw.WriteLine("  if " & bvar & "=. then delete;")
            bw.WriteLine("  _tmpx=compress(" & bvar & "||" & lvar & ");")
        Else
            bw.WriteLine("  _tmpx=compress(" & lvar & ");")
        End If
        bw.WriteLine("RUN;")
        bw.WriteLine("FILENAME dummyods temp;")
        bw.WriteLine("GOPTIONS device=png;")
        bw.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        '''''''''''''''''' use tick mark for x-axis tick values
        Dim s As String = ""
        If bvar = "" Then
            For i = 0 To nlg - 1
                s = s & " """ & lglbl(i) & """"
            Next
            bw.WriteLine("axis1 value=(" & s.Trim & ") label=(""" & lvlbl & """ j=center);")
        Else
            Dim k As Integer = 0
            For i = 0 To nbg - 1
                For j = 0 To nlg - 1
                    k = k + 1
                    s = s & vbNewLine & "tick=" & k & " """ & bglbl(i) & """ j=c """ & lglbl(j) & """"
                Next j
            Next i
            bw.WriteLine("axis1 value=(" & s.Trim & ") label=(""  "" j=center);")
        End If
        For jj = 0 To ny - 1
            bw.WriteLine("axis2 label=(""" & yb(jj) & """ j=center);")
            bw.WriteLine("PROC BOXPLOT DATA=_tmpplot;")
            bw.WriteLine("  PLOT " & y(jj) & " * _tmpx / haxis=axis1 vaxis=axis2 name=""&outfile._" & y(jj) & """;")
            bw.WriteLine("RUN;")
        Next
        bw.WriteLine("QUIT;")
        bw.WriteLine("ods html close;")
        bw.WriteLine("proc datasets nolist nodetails; delete _tmpplot; run;")
        bw.Close()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''
    Sub wrt121(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' svset(0) holds the table request, svset(1) holds optional expected proportions for
        ' TESTP, and svset(2) holds the subset.
        Dim stitle() As String = Split(a0.strtbtitle(tableNumber), Chr(0))
        Dim svset() As String = Split(a0.strtbvset(tableNumber), Chr(0))
        ''' open output file 
        Dim bw As New System.IO.StreamWriter(outRfname, append)
        ''' write macro name 
        Dim outmacro = fname2name(stitle(1))
        '''''''''' 
        bw.WriteLine(wrtPopslt(svset(2)))

        If a0.runpcsas Then bw.WriteLine("%let _workpath_=" + a0.wkpath + "\" & outmacro & "\;") Else bw.WriteLine("%let _workpath_=;")
        bw.WriteLine("%let outfile=" & outmacro & ";")
        bw.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If svset(2) > "" Then bw.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & svset(2).Replace("""", """""") & """;QUIT;")

        bw.WriteLine("PROC FREQ DATA=" & a0.ssdname & ";")
        bw.WriteLine("  TABLE " & svset(0))
        ' CHISQ with TESTP tests the one-way frequencies against the given proportions.
        If svset(1).Trim > "" Then bw.WriteLine("       /CHISQ TESTP=(" & svset(1) & ");")
        ' The leading semicolon ends the TABLE statement when no options line was written.
        bw.WriteLine(";RUN;")

        bw.WriteLine("ods html close;")
        bw.Close()
    End Sub
    ''' <summary>
    ''' Writes a two-way frequency table of svset(0) by svset(1) with chi-square tests, optionally
    ''' BY svset(2) and restricted by the svset(3) subset.
    ''' </summary>
    Sub wrt122(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim stitle() As String = Split(a0.strtbtitle(tableNumber), Chr(0))
        Dim svset() As String = Split(a0.strtbvset(tableNumber), Chr(0))
        ''' open output file 
        Dim bw As New System.IO.StreamWriter(outRfname, append)
        ''' write macro name 
        Dim outmacro = fname2name(stitle(1))
        '''''''''' 
        bw.WriteLine(wrtPopslt(svset(3)))
        ' The sort is written before the ODS setup so the BY statement in PROC FREQ finds sorted
        ' data.
        If Trim(svset(2)) > "" Then bw.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & svset(2) & ";RUN;")
        If a0.runpcsas Then bw.WriteLine("%let _workpath_=" + a0.wkpath + "\" & outmacro & "\;") Else bw.WriteLine("%let _workpath_=;")
        bw.WriteLine("%let outfile=" & outmacro & ";")
        bw.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If svset(3) > "" Then bw.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & svset(3).Replace("""", """""") & """;QUIT;")

        bw.WriteLine("PROC FREQ DATA=" & a0.ssdname & ";")
        ' For example, svset(0)="sex" and svset(1)="trt" give TABLE sex*trt/CHISQ.
        bw.WriteLine("  TABLE " & svset(0) & "*" & svset(1) & "/CHISQ;")
        If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
        bw.WriteLine("RUN;")

        bw.WriteLine("ods html close;")
        bw.Close()
    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''' correlation 
    Sub wrt131(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' svset(0) holds the VAR list, svset(1) the WITH list, svset(2) the BY variable, svset(3)
        ' the PROC CORR options, svset(4) the subset, and svset(6)="T" selects one-to-one pairing.
        Dim stitle() As String = Split(a0.strtbtitle(tableNumber), Chr(0))
        Dim svset() As String = Split(a0.strtbvset(tableNumber), Chr(0))
        ' open output file and append 
        Dim bw As New System.IO.StreamWriter(outRfname, append)
        ' write macro name and statements
        Dim outmacro = fname2name(stitle(1))
        '''''''''' 
        bw.WriteLine(wrtPopslt(svset(4)))
        If Trim(svset(2)) > "" Then bw.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & svset(2) & ";RUN;")
        If a0.runpcsas Then bw.WriteLine("%let _workpath_=" + a0.wkpath + "\" & outmacro & "\;") Else bw.WriteLine("%let _workpath_=;")
        bw.WriteLine("%let outfile=" & outmacro & ";")
        bw.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If svset(4) > "" Then bw.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & svset(4).Replace("""", """""") & """;QUIT;")
        '''''''''' correlation 
        If svset(6) <> "T" Then
            ' svset(3) is appended after the dataset name as statement options.
            bw.WriteLine("PROC CORR DATA=" & a0.ssdname & " " & svset(3) & ";")
            bw.WriteLine("  VAR " & vlist2lines(svset(0)) & ";")
            If Trim(svset(1)) > "" Then bw.WriteLine("  WITH " & vlist2lines(svset(1)) & ";")
            If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
            bw.WriteLine("RUN;")
        Else
            Dim y, x As String()
            ' Local y and x arrays exist only in this block. Pairs are matched by position up to
            ' the shorter list: three left and two right names give UBounds 2 and 1, so i runs 0
            ' to 1 and two PROC CORR steps are written.
            y = Split(StrmultipleSpace2oneSpace(svset(0)), " ")
            x = Split(StrmultipleSpace2oneSpace(svset(1)), " ")
            ' e.g.            {"var1", "var2"} for variables in the left column
            ' e.g.      {"tvar1",  "tvar2"} for variables in the right column
            Dim ny As Integer = Math.Min(UBound(y), UBound(x))
            For i = 0 To ny
                bw.WriteLine("PROC CORR DATA=" & a0.ssdname & " " & svset(3) & ";")
                bw.WriteLine("  VAR " & y(i) & "; WITH " & x(i) & ";")
                If Trim(svset(2)) > "" Then bw.WriteLine("  BY " & svset(2) & ";")
                bw.WriteLine("RUN;")
            Next
        End If
        bw.WriteLine("ods html close;")
        ' scatter plots
        ' set local varaibles
        setYvar(svset(0).Trim) : setXvar(svset(1).Trim) : setByvar(svset(2).Trim)
        ' Only the listed variables are kept for plotting.
        bw.WriteLine("data _tmpplot;set " & a0.ssdname & ";")
        ' Rows with a missing BY value are dropped so they do not form their own plotting group.
        If bvar > "" Then bw.WriteLine("  if " & bvar & "=. then delete;")
        bw.WriteLine("  keep " & svset(0) & " " & svset(1) & " " & svset(2) & ";")
        bw.WriteLine("run;")
        bw.WriteLine("FILENAME dummyods temp;")
        bw.WriteLine("GOPTIONS device=png;")
        bw.WriteLine("ods html file=dummyods gpath=""&_workpath_"";")
        ' Markers are defined for up to five BY groups; "= bvar" in the plot statement draws each
        ' group with its own symbol.
        If bvar > "" Then
            bw.WriteLine("symbol1 value=circle color=red;")
            bw.WriteLine("symbol2 value=dot color=black;")
            If nbg > 2 Then bw.WriteLine("symbol3 value=triangle color=green;")
            If nbg > 3 Then bw.WriteLine("symbol4 value=plus color=blue;")
            If nbg > 4 Then bw.WriteLine("symbol5 value=star color=brown;")
        End If
        If svset(6) <> "T" Then
            If svset(1).Trim > "" Then
                For jj = 0 To ny - 1
                    bw.WriteLine("axis2 label=(""" & yb(jj) & """);")
                    ' With a WITH list, every y variable is plotted against every x variable,
                    ' giving ny times nx plots.
                    For i = 0 To nx - 1
                        bw.WriteLine("axis1 label=(""" & xb(i) & """ j=center);")
                        bw.WriteLine("proc gplot data=_tmpplot;")
                        bw.WriteLine("  plot " & y(jj) & "*" & x(i))
                        If bvar > "" Then bw.WriteLine("       = " & bvar)
                        bw.WriteLine("      /haxis=axis1 vaxis=axis2 name=""&outfile._" & y(jj) & "_" & x(i) & """;")
                        bw.WriteLine("run;")
                    Next i
                Next jj
            Else
                ' Without a WITH list, each pair of y variables is plotted once. With ny=3 the
                ' pairs are (0,1), (0,2) and (1,2).
                For jj = 0 To ny - 2
                    bw.WriteLine("axis2 label=(""" & yb(jj) & """);")
                    For kk = jj + 1 To ny - 1
                        bw.WriteLine("axis1 label=(""" & yb(kk) & """ j=center);")
                        bw.WriteLine("proc gplot data=_tmpplot;")
                        bw.WriteLine("  plot " & y(jj) & "*" & y(kk))
                        If bvar > "" Then bw.WriteLine("       = " & bvar)
                        bw.WriteLine("      /haxis=axis1 vaxis=axis2 name=""&outfile._" & y(jj) & "_" & y(kk) & """;")
                        bw.WriteLine("run;")
                    Next kk
                Next jj
            End If
        Else
            ' In paired mode, position jj of y is plotted against position jj of x, stopping at
            ' the shorter list.
            For jj = 0 To Math.Min(ny, nx) - 1
                bw.WriteLine("axis2 label=(""" & yb(jj) & """);")
                bw.WriteLine("axis1 label=(""" & xb(jj) & """ j=center);")
                bw.WriteLine("proc gplot data=_tmpplot;")
                bw.WriteLine("  plot " & y(jj) & "*" & x(jj))
                If bvar > "" Then bw.WriteLine("       = " & bvar)
                bw.WriteLine("      /haxis=axis1 vaxis=axis2 name=""&outfile._" & y(jj) & "_" & x(jj) & """;")
                bw.WriteLine("run;")
            Next jj
        End If
        bw.WriteLine("QUIT;")
        bw.WriteLine("ods html close;")
        ' Deletes the temporary plotting dataset after the graphics ODS destination is closed.
        bw.WriteLine("proc datasets nolist nodetails; delete _tmpplot; run;")
        bw.Close()
    End Sub


End Class
