' Generates SAS program text, with one routine per analysis table. Each routine splits the table's
' title string and settings string from a0 on null characters and opens a StreamWriter on the
' output file, appending or overwriting as asked. It then writes a subset step from wrtPopslt, the
' _workpath_ and outfile macro variables, an ODS HTML destination, the procedure or macro call,
' and ods html close. Settings are read by position in the split array, so each routine depends on
' the field order stored for its table number. Most routines wrap long variable lists through
' vlist2lines, and several read shared state filled first by setXvar, setYvar or setByvar.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic

Partial Public Class aa_macros
    Inherits System.Windows.Forms.Form

#Region "written"
    ''' <summary>
    ''' Writes a PROC PHREG proportional hazards run. Categorical covariates are expanded into
    ''' indicator variables in a DATA step before the model is fitted. Settings fields used: 0 is
    ''' the censoring variable, 1 the time variable, 2 and 3 the counting-process start and stop, 4
    ''' the covariates, 5 the BY variable, 6 the ties method and 7 the subset.
    ''' </summary>
    Sub wrt153(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        ' Every routine derives fname from the second title field; it names both the HTML file
        ' and, for PC runs, the workpath subfolder.
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(7)))
        outW.WriteLine(wrtCompleteObs(dins(0) & " " & dins(4) & " " & dins(5)))
        ' The covariate loop below reads x and nx, so this call must come first to fill them from
        ' the covariate list.
        setXvar(dins(4))
        Dim xbd As String = ""
        Dim xlines As String = ""
        Dim tvl() As String
        For i = 0 To nx - 1
            ' The vtxt record for a variable is null-separated. Its second field is tested as a
            ' level count, and its third holds the tab-separated level values.
            tvl = Split(a0.vtxt(varname2varid(x(i))), vbNullChar)
            ' With Option Strict Off, the text field is converted to a number for this comparison,
            ' so only variables whose count exceeds 2 are expanded.
            If tvl(1) > 2 Then
                Dim tbv() = Split(tvl(2), vbTab)
                Dim j = UBound(tbv)
                ' Index 0 of the level list is never turned into an indicator. For example, a
                ' variable race with levels "1<tab>2<tab>3" yields race_2 and race_3, plus the
                ' assignment lines race_2=(race=2); and race_3=(race=3);.
                For ij = 1 To j
                    xbd = xbd & " " & x(i) & "_" & tbv(ij)
                    xlines = xlines & vbCrLf & "  " & x(i) & "_" & tbv(ij) & "=(" & x(i) & "=" & tbv(ij) & ");"
                Next
            Else
                ' Variables with two or fewer levels go into the model unchanged.
                xbd = xbd & " " & x(i)
            End If
        Next
        ' xbd is built with a leading space on each term, so Trim removes the one before the first
        ' term.
        xbd = Trim(xbd)
        ' The dataset is sorted by the BY variable first so that the BY statement on PHREG below
        ' finds its groups in order.
        outW.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & dins(5) & " " & dins(0) & ";RUN;")
        ' The indicator assignments are added by rewriting the analysis dataset in place, so the
        ' later PROC PHREG sees the new columns.
        outW.WriteLine("DATA " & a0.ssdname & ";set " & a0.ssdname & ";")
        outW.WriteLine("  " & xlines)
        outW.WriteLine("RUN;")
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        ' In the ODS line, the double period in outfile..htm is needed because the first period
        ' ends the macro reference, giving fname.htm.
        outW.WriteLine("%let outfile=" & fname & ";")
        outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        ' Embedded quotes are doubled so the subset text stays inside one SAS string literal. The
        ' same pattern is repeated in every routine below.
        If dins(7) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(7).Replace("""", """""") & """;QUIT;")
        outW.WriteLine("PROC PHREG DATA=" & a0.ssdname & ";")
        Dim tmodel As String = ""
        'MODEL (onset,status)*treatime(0)=female bmi;  
        If Trim(dins(1)) > "" Then
            tmodel = "  MODEL " & dins(1) & "*" & dins(0) & "(0)=" & vlist2lines(xbd)
        Else
            tmodel = "  MODEL (" & dins(2) & "," & dins(3) & ")*" & dins(0) & "(0)=" & vlist2lines(xbd)
        End If
        outW.WriteLine(tmodel)
        ' risklimits requests confidence limits for the hazard ratios.
        outW.WriteLine("     /ties=" & dins(6) & " risklimits;")
        If Trim(dins(5)) > "" Then outW.WriteLine("  BY " & dins(5) & ";")
        outW.WriteLine("RUN;")
        outW.WriteLine("ods html close;")
        outW.Close()
    End Sub

    'Wrt161Wilcoxon tables for comparing two group
    Sub wrt161(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes a PROC NPAR1WAY Wilcoxon test. Settings fields used: 0 is the analysis variable,
        ' 1 the grouping class, 2 an optional BY variable and 5 the subset.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(5)))
        ' The sort is written only when a BY variable is given, which matches the BY statement
        ' written further down.
        If Trim(dins(2)) > "" Then outW.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & dins(2) & ";RUN;")
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
        outW.WriteLine("PROC NPAR1WAY DATA=" & a0.ssdname & " WILCOXON;")
        outW.WriteLine("  CLASS " & dins(1) & ";")
        outW.WriteLine("  VAR " & dins(0) & ";")
        If Trim(dins(2)) > "" Then outW.WriteLine("  BY " & dins(2) & ";")
        outW.WriteLine("RUN;")
        outW.WriteLine("ods html close;")
        outW.Close()
    End Sub

    ''' <summary>
    ''' Wraps a space-separated variable list for readability in the generated code. Lists of 70
    ''' characters or fewer are returned unchanged. Longer lists are split on spaces and emitted in
    ''' chunks, each preceded by a line break, so the result begins with vbCrLf.
    ''' </summary>
    Function vlist2lines(ByVal vlist As String) As String
        vlist2lines = ""
        If (Len(vlist)) > 70 Then
            Dim tbv() = Split(vlist, " ")
            Dim tmp As String = ""
            Dim i As Integer
            For i = 0 To UBound(tbv)
                tmp = tmp & " " & tbv(i)
                ' A chunk is flushed once it passes 60 characters or at the last word, so no words
                ' are lost. For example, fifteen 5-letter names (89 characters) give one line of
                ' 11 names (66 characters) and then one line of the remaining 4.
                If Len(tmp) > 60 Or i = UBound(tbv) Then
                    vlist2lines = vlist2lines & vbCrLf & tmp
                    ' Resetting to a single space indents every chunk after the first by one extra
                    ' column.
                    tmp = " "
                End If
            Next
        Else
            vlist2lines = vlist
        End If
    End Function
    'wrt182-s9_mahalanobis
    Sub wrt182(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes a call to the %s9_mahalanobis macro. Settings fields used: 0 is the variable
        ' list, 1 the mu argument, 2 the id variable and 3 the subset. The output dataset takes
        ' the same name as the HTML file.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(3)))

        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")

        If dins(3) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(3).Replace("""", """""") & """;QUIT;")
        outW.WriteLine("%s9_mahalanobis(data=" & a0.ssdname & ",")
        outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
        outW.WriteLine(" mu=" & dins(1) & ",")
        outW.WriteLine(" id=" & dins(2) & ",outdata=" & fname & ");")
        outW.WriteLine("ods html close;")
        outW.Close()
    End Sub

    'wrt183 mean vector test
    Sub wrt183(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes %s9_mvt2 calls with the variable list in field 0, the class in field 1, an
        ' optional BY variable in field 2 and the subset in field 5. When a BY variable is given,
        ' one macro call is written per group instead of a BY statement.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(5)))
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        If Trim(dins(2)) > "" Then
            ' setByvar fills bvar, bgp and nbg, which the per-group calls below read. Each call
            ' passes where=bvar=value with the value inserted as it appears in bgp.
            setByvar(dins(2))
            ' The first group opens the fileref without mod, starting a fresh HTML file, and
            ' suppresses the bottom matter so later output can continue the same document.
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"";")
            outW.WriteLine("ods html body=ohtml (no_bottom_matter);")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_mvt2(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(0) & ");")
            outW.WriteLine("ods html close;")
            ' Middle groups append with mod and drop both top and bottom matter. With nbg = 3, the
            ' calls use bgp(0) here above, bgp(1) in this loop and bgp(2) in the final block.
            For i = 1 To nbg - 2
                outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
                outW.WriteLine("ods html body=ohtml (no_top_matter no_bottom_matter);")
                outW.WriteLine("%s9_mvt2(" & a0.ssdname & ",")
                outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
                outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(i) & ");")
                outW.WriteLine("ods html close;")
            Next
            ' The last group appends and keeps only the bottom matter, which closes the combined
            ' HTML document.
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
            outW.WriteLine("ods html body=ohtml (no_top_matter);")
            outW.WriteLine("%s9_mvt2(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(nbg - 1) & ");")
            outW.WriteLine("ods html close;")
        Else
            ' Without a BY variable, a single call covers the whole dataset and writes a complete
            ' HTML file.
            outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_mvt2(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ");")
            outW.WriteLine("ods html close;")
        End If
        outW.Close()
    End Sub
    'wrt184-s9_manova
    Sub wrt184(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes %s9_manova calls using the same field layout and per-group HTML stitching as
        ' wrt183.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(5)))
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        If Trim(dins(2)) > "" Then
            ' Group values come from setByvar, and the macro is called once for each value, in bgp
            ' order.
            setByvar(dins(2))
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"";")
            outW.WriteLine("ods html body=ohtml (no_bottom_matter);")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_manova(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(0) & ");")
            outW.WriteLine("ods html close;")
            For i = 1 To nbg - 2
                outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
                outW.WriteLine("ods html body=ohtml (no_top_matter no_bottom_matter);")
                outW.WriteLine("%s9_manova(" & a0.ssdname & ",")
                outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
                outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(i) & ");")
                outW.WriteLine("ods html close;")
            Next
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
            outW.WriteLine("ods html body=ohtml (no_top_matter);")
            outW.WriteLine("%s9_manova(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(nbg - 1) & ");")
            outW.WriteLine("ods html close;")
        Else
            outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_manova(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ");")
            outW.WriteLine("ods html close;")
        End If
        outW.Close()
    End Sub
    'wrt185-s9_mvpfl
    Sub wrt185(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes %s9_mvpfl calls using the same field layout and per-group HTML stitching as
        ' wrt183.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(5)))
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        If Trim(dins(2)) > "" Then
            ' The per-group calls depend on bvar, bgp and nbg, which setByvar refreshes here.
            setByvar(dins(2))
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"";")
            outW.WriteLine("ods html body=ohtml (no_bottom_matter);")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_mvpfl(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(0) & ");")
            outW.WriteLine("ods html close;")
            For i = 1 To nbg - 2
                outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
                outW.WriteLine("ods html body=ohtml (no_top_matter no_bottom_matter);")
                outW.WriteLine("%s9_mvpfl(" & a0.ssdname & ",")
                outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
                outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(i) & ");")
                outW.WriteLine("ods html close;")
            Next
            outW.WriteLine("filename ohtml """ & "&_workpath_&outfile..htm"" mod;")
            outW.WriteLine("ods html body=ohtml (no_top_matter);")
            outW.WriteLine("%s9_mvpfl(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ",where=" & bvar & "=" & bgp(nbg - 1) & ");")
            outW.WriteLine("ods html close;")
        Else
            outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
            If dins(5) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(5).Replace("""", """""") & """;QUIT;")
            outW.WriteLine("%s9_mvpfl(" & a0.ssdname & ",")
            outW.WriteLine(" var=" & vlist2lines(dins(0)) & ",")
            outW.WriteLine(" class=" & dins(1) & ");")
            outW.WriteLine("ods html close;")
        End If
        outW.Close()
    End Sub
    'wrt186-s9_mvrpt
    Sub wrt186(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes a GENMOD-based test of whether one predictor has the same coefficient across
        ' several dependent variables. Settings fields used: 0 is the dependent variables, 1 the
        ' predictor, 2 the covariates, 3 the BY variable, 4 the distribution, 5 the link, 6 the
        ' repetition setting, 7 the class variables and 8 the subset.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(8)))
        outW.WriteLine(wrtCompleteObs(dins(0) & " " & dins(1) & " " & dins(2) & " " & dins(3)))
        If Trim(dins(3)) > "" Then outW.WriteLine("PROC SORT DATA=" & a0.ssdname & ";BY " & dins(3) & ";RUN;")

        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")

        outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If dins(8) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(8).Replace("""", """""") & """;QUIT;")
        ' setYvar fills y and ny, which drive the stacking loop and the degrees of freedom below.
        setYvar(dins(0))
        Dim nrep As Integer = 1
        ' The settings text in field 6 is compared and subtracted numerically. For example, 4
        ' gives nrep = 3, while any value of 2 or less leaves nrep at 1.
        If dins(6) > 2 Then nrep = dins(6) - 1    'for AR1 -1
        ' _tmpid numbers the original rows. It later serves as the cluster identifier after each
        ' row is repeated once per dependent variable.
        outW.WriteLine("DATA _tmpdata;SET " & a0.ssdname & ";_tmpid=_N_;")
        outW.WriteLine(" keep _tmpid " & vlist2lines(dins(0) & " " & dins(1) & "  " & dins(2) & "  " & dins(3)) & ";")
        outW.WriteLine("RUN;")
        outW.WriteLine("DATA _tmpdata;SET _tmpdata;")
        ' Reshapes to long form by writing one output record per dependent variable, with its
        ' value in _depvar_ and its name in _depvidx_.
        For i = 0 To ny - 1
            outW.WriteLine("  _depvar_=" & y(i) & ";_depvidx_=compress(""" & y(i) & """);output;")
        Next
        ' The original dependent columns are dropped because their values now live in _depvar_.
        outW.WriteLine("  drop " & dins(0) & ";")
        outW.WriteLine("RUN;")

        ' The descending sort on the predictor, together with order=data below, sets the class
        ' level order GENMOD uses.
        outW.WriteLine("PROC SORT;by " & dins(3) & " descending " & dins(1) & "; RUN;")
        outW.WriteLine("title ""Get individual regression coefficient for each dependent variable"";")
        ' For a binomial distribution, descending makes the model predict the higher response
        ' value.
        If StrComp(dins(4), "binomial", vbTextCompare) = 0 Then
            outW.WriteLine("PROC GENMOD DATA=_tmpdata order=data descending;")
        Else
            outW.WriteLine("PROC GENMOD DATA=_tmpdata order=data;")
        End If
        outW.WriteLine("  CLASS _depvidx_ _tmpid " & vlist2lines(dins(7)) & ";")
        ' This model gives each dependent variable its own predictor slope through the _depvidx_
        ' interaction term.
        outW.WriteLine("  MODEL _depvar_=_depvidx_ _depvidx_*" & dins(1) & " " & vlist2lines(dins(2)))
        outW.WriteLine("     /dist=" & dins(4) & " link=" & dins(5) & ";")
        ' An independent working correlation within each original row makes the stacked records
        ' one cluster per subject.
        outW.WriteLine("  repeated subject=_tmpid / type= ind;")
        outW.WriteLine("  ods output modelfit=_tmplrt1;")
        If Trim(dins(3)) > "" Then outW.WriteLine("  BY " & dins(3) & ";")
        outW.WriteLine("RUN;") 'get the null model
        outW.WriteLine("title ""Multivariate regression (get overall regression coefficient and p-value)"";")
        If StrComp(dins(4), "binomial", vbTextCompare) = 0 Then
            outW.WriteLine("PROC GENMOD DATA=_tmpdata order=data descending;")
        Else
            outW.WriteLine("PROC GENMOD DATA=_tmpdata order=data;")
        End If
        outW.WriteLine("  CLASS _depvidx_ _tmpid " & vlist2lines(dins(7)) & ";")
        ' This model uses one shared predictor slope for all dependent variables. Comparing its
        ' fit with the first model's gives the homogeneity test.
        outW.WriteLine("  MODEL _depvar_=_depvidx_ " & vlist2lines(dins(1) & " " & dins(2)))
        outW.WriteLine("     /dist=" & dins(4) & " link=" & dins(5) & ";")
        outW.WriteLine("  repeated subject=_tmpid / type= ind;")
        outW.WriteLine("  ods output modelfit=_tmplrt2;")
        If Trim(dins(3)) > "" Then outW.WriteLine("  BY " & dins(3) & ";")
        outW.WriteLine("RUN;") 'get the fitted model
        outW.WriteLine("data _tmplrt1;set _tmplrt1;")
        ' Only the log-likelihood row of each fit table is kept, along with any BY variable, so
        ' the two tables can be merged.
        outW.WriteLine(" if upcase(compress(criterion))=""LOGLIKELIHOOD""; llk1=value; keep " & dins(3) & " llk1;RUN;")
        outW.WriteLine("data _tmplrt2;set _tmplrt2;")
        outW.WriteLine(" if upcase(compress(criterion))=""LOGLIKELIHOOD""; llk2=value; keep " & dins(3) & " llk2;RUN;")
        outW.WriteLine("data _tmpllk; merge _tmplrt1 _tmplrt2;")
        If Trim(dins(3)) > "" Then outW.WriteLine("  BY " & dins(3) & ";")
        ' The statistic is twice the log-likelihood gain of the separate-slope model. With ny = 3
        ' and nrep = 1, df is 2*1 = 2 and p_value comes from the chi-square upper tail.
        outW.WriteLine("  df=" & CStr(ny - 1) & "*" & CStr(nrep) & ";x2=2*(llk1-llk2);p_value=1-probchi(x2,df);run;")
        outW.WriteLine("title ""Testing homogeneous of regression coefficient across dependent variables"";")
        outW.WriteLine("proc print data=_tmpllk;")
        outW.WriteLine(" var " & dins(3) & " llk1 llk2 x2 p_value;run;")

        ' Turning ODS selection off keeps the dataset cleanup listing out of the HTML report.
        outW.WriteLine("ods select none;")
        outW.WriteLine("proc datasets; delete _tmplrt1 _tmplrt2 _tmpllk;run;")
        outW.WriteLine("ods html close;")
        outW.Close()
    End Sub

    'wrt173-princomp*****************************************************
    Sub wrt173(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        ' Writes a PROC PRINCOMP run over the variables in field 0, with the subset in field 2.
        ' When field 1 names a dataset, component scores are written to that name in library p.
        Dim dtitle() = Split(a0.strtbtitle(tableNumber), vbNullChar)
        Dim dins() = Split(a0.strtbvset(tableNumber), vbNullChar)
        Dim outW As New StreamWriter(outRfname, append)
        Dim fname As Object = fname2name(dtitle(1))

        outW.WriteLine(wrtPopslt(dins(2)))
        If a0.runpcsas Then  '(scase) runs by running windows evsaTra....to run from SAS, not using macro manage, we need the command below
            outW.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            outW.WriteLine("%let _workpath_=;")
        End If
        outW.WriteLine("%let outfile=" & fname & ";")
        outW.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If dins(2) > "" Then outW.WriteLine("TITLE;PROC IML;reset nocenter;print ""Using subset of data: " & dins(2).Replace("""", """""") & """;QUIT;")
        outW.WriteLine("PROC PRINCOMP DATA=" & a0.ssdname)
        ' The OUT= option is written on its own line, and the statement is closed by the separate
        ' semicolon line that follows.
        If Trim(dins(1)) > "" Then outW.WriteLine("  OUT=p." & dins(1))
        outW.WriteLine("  ;")
        outW.WriteLine(" VAR " & vlist2lines(dins(0)) & ";")
        outW.WriteLine("RUN;")
        outW.WriteLine("ods html close;")
        outW.Close()
    End Sub

#End Region

End Class
