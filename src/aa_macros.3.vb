' Turns stored table settings into SAS program text for statistical output. Variable metadata
' comes from null-separated records in a0.vtxt, found through varname2varid. The set*var routines
' fill shared fields (x, nx, y, ylbl, bvar, nbg and so on) that the writers read later.
' wrtStatisticsCall picks a writer such as wrt101 or wrt111 by table index, and that writer
' appends a subset data step, ODS HTML output and one procedure to the output file.
Imports System.IO
Partial Public Class aa_macros

    Inherits System.Windows.Forms.Form

    Function wrtStr4lable(ByVal vstr As String) As String
        'this function is used for preparing for label
        Dim var() As String = Split(StrmultipleSpace2oneSpace(Trim(vstr.ToUpper)), " ")
        Dim tmpstr As String = ""
        Dim idx As Integer
        Dim vt() As String
        For idx = 0 To UBound(var)
            vt = Split(a0.vtxt(varname2varid(var(idx))), vbNullChar)
            ' Field 4 holds the variable's label and field 0 its name. A label is written only
            ' when it is non-blank and differs from the name ignoring case, so a label of "age" on
            ' AGE is skipped.
            If vt(4).Trim > "" And vt(4).Trim.ToUpper <> vt(0).Trim.ToUpper Then
                ' Proper case changes a label like "age in years" into AGE="Age In Years".
                tmpstr = tmpstr & vbCrLf & vt(0) & "=" & """" & StrConv(vt(4).Trim, vbProperCase) & """"
            End If
        Next
        ' With no qualifying labels the result stays empty, so callers get no bare LABEL
        ' statement.
        If tmpstr.Trim <> "" Then
            tmpstr = "LABEL " & vbCrLf & tmpstr & ";"
        End If
        Return tmpstr
    End Function
    Function wrtStr4fmt(ByVal vstr As String) As String
        Dim var() As String = Split(StrmultipleSpace2oneSpace(Trim(vstr.ToUpper)), " ")
        Dim tmpstr As String = ""
        Dim fstr As String = ""
        Dim idx As Integer
        Dim vt() As String
        For idx = 0 To UBound(var)
            vt = Split(a0.vtxt(varname2varid(var(idx))), vbNullChar)
            ' The record's fields used here are: 1, the group count; 2, the tab-separated group
            ' codes; and 5, the matching group labels. A format is built only for a grouped
            ' variable whose labels differ from its codes.
            If vt(1) > 0 And Trim(vt(5).Replace(vbTab, "")) > "" And vt(5).Trim <> vt(2).Trim Then
                tmpstr = tmpstr & vbCrLf & "  value " & vt(0) & "_fmt"
                Dim string1() As String = Split(vt(2).Trim, vbTab)
                Dim string2() As String = Split(vt(5).Trim, vbTab)
                Dim idx2 As Integer
                For idx2 = 0 To UBound(string1)
                    ' Codes and labels are paired by position, so code 1 with label "Male" gives
                    ' 1="Male".
                    tmpstr = tmpstr & vbCrLf & "    " & string1(idx2) & "=""" & string2(idx2) & """"
                Next
                tmpstr = tmpstr & ";"
                fstr = fstr & vbCrLf & "  " & vt(0) & " " & vt(0) & "_fmt."
            End If
        Next
        If tmpstr.Trim <> "" Then
            tmpstr = "PROC FORMAT; " & tmpstr & vbCrLf & "run;"
        End If
        If fstr.Trim <> "" Then
            fstr = "FORMAT " & fstr & vbCrLf & ";"
        End If

        If tmpstr.Trim <> "" Then
            ' The PROC FORMAT step and the FORMAT statement come back as one string joined by a
            ' tab. The caller splits them apart to place each one.
            Return tmpstr & vbTab & fstr
        Else
            Return ""
        End If

    End Function
    Public Sub setYvar(ByVal yvarStr As String)
        ' Under On Error Resume Next a failing lookup skips only that statement, and the loop goes
        ' on with the remaining variables.
        On Error Resume Next
        Dim ytmp As String
        ' ny and the y and yb arrays are shared with the writers, so this call must come before
        ' any code that reads them.
        y = Split(StrmultipleSpace2oneSpace(Trim(yvarStr.ToUpper)), " ")
        ny = UBound(y) + 1
        Dim idx As Integer
        For idx = 0 To ny - 1
            ytmp = Split(a0.vtxt(varname2varid(y(idx))), vbNullChar)(4)
            yb(idx) = Trim(ytmp)
            If yb(idx) = "" Then
                yb(idx) = y(idx)
            End If
            If (idx = 0) Then
                ylbl = yb(idx)
            Else
                ' This builds an English list. For three labels A, B and C the result is "A, B and
                ' C", and for two labels it is "A and B".
                If (idx > 0 And idx < ny - 1 And ny > 2) Then
                    ylbl = ylbl + ", " + yb(idx)
                Else
                    ylbl = ylbl + " and " + yb(idx)
                End If
            End If
        Next
    End Sub
    Public Sub setXvar(ByVal xvarStr As String)
        On Error Resume Next
        Dim xtmp As String
        x = Split(StrmultipleSpace2oneSpace(Trim(xvarStr.ToUpper)), " ")
        nx = UBound(x) + 1
        Dim idx As Integer
        ' Unlike ylbl, xlbl is cleared first, so an empty list leaves it blank.
        xlbl = ""
        For idx = 0 To nx - 1
            xtmp = Split(a0.vtxt(varname2varid(x(idx))), vbNullChar)(4)
            xb(idx) = Trim(xtmp)
            If xb(idx) = "" Then
                xb(idx) = x(idx)
            End If
            If (idx = 0) Then
                xlbl = xb(idx)
            Else
                If (idx > 0 And idx < nx - 1 And nx > 2) Then
                    xlbl = xlbl + ", " + xb(idx)
                Else
                    xlbl = xlbl + " and " + xb(idx)
                End If
            End If
        Next
    End Sub
    Public Sub setByvar(ByVal byvarStr As String)
        ' An empty by-variable counts as a single group (nbg = 1), so loops over groups still run
        ' once.
        If Trim(byvarStr) = "" Then
            bvlbl = ""
            bvar = ""
            nbg = 1
            Exit Sub
        End If
        bvar = Trim(byvarStr.ToUpper)
        Dim tmp() As String = Split(a0.vtxt(varname2varid(bvar)), vbNullChar)
        ' Field 1 of the record holds the group count. Fields 2 and 5 hold the parallel
        ' tab-separated codes and labels.
        nbg = tmp(1)
        bgp = Split(Trim(tmp(2)), vbTab)
        bglbl = Split(Trim(tmp(5)), vbTab)
        bvlbl = tmp(4).Trim
        If bvlbl = "" Then
            bvlbl = bvar
        End If
    End Sub
    Public Sub setLvar(ByVal lvarStr As String)
        If Trim(lvarStr) = "" Then
            lvlbl = ""
            lvar = ""
            ' With no layer variable, nlg = 1 keeps a single pass, the same as for the
            ' by-variable.
            nlg = 1
            Exit Sub
        End If
        lvar = Trim(lvarStr.ToUpper)
        Dim tmp() As String = Split(a0.vtxt(varname2varid(lvar)), vbNullChar)
        nlg = tmp(1)
        lgp = Split(Trim(tmp(2)), vbTab)
        lglbl = Split(Trim(tmp(5)), vbTab)
        lvlbl = tmp(4).Trim
        If lvlbl = "" Then
            lvlbl = lvar
        End If
    End Sub
    Public Sub setAdjvar(ByVal avarStr As String)
        On Error Resume Next
        If avarStr.Trim = "" Then
            avlbl = ""
            ' With no adjustment variables, nadjv is 0 and the label stays empty.
            nadjv = 0
            Exit Sub
        End If

        Dim atmp() As String = Split(StrmultipleSpace2oneSpace(Trim(avarStr.ToUpper)), " ")
        nadjv = UBound(atmp) + 1
        Dim idx As Integer
        avlbl = ""
        Dim vt() As String
        For idx = 0 To nadjv - 1
            vt = Split(a0.vtxt(varname2varid(atmp(idx))), vbNullChar)
            If vt(4).Trim = "" Then
                vt(4) = atmp(idx)
            End If
            If (idx = 0) Then
                avlbl = vt(4).Trim
            Else
                If (idx > 0 And idx < nadjv - 1 And nadjv > 2) Then
                    avlbl = avlbl + ", " + vt(4).Trim
                Else
                    avlbl = avlbl + " and " + vt(4).Trim
                End If
            End If
        Next
    End Sub
    Public Sub wrtStatisticsCall(ByVal outRfname As String, ByVal tableNumber As Integer, ByVal tableIndex As Integer, ByVal append As Boolean)
        Dim s, tmpstr As String
        ' The method name is built from the index, so table index 101 calls wrt101.
        tmpstr = Trim("wrt" & tableIndex)
        s = "-0-4-5-6-7-9-11-12-13-133-145-146-185-186-192-303-304-305-306-"
        Dim thisobj As New aa_macros()
        ' The arguments are passed in the order tableNumber, outRfname, append, which matches the
        ' wrt101 and wrt111 signatures. The call runs on a fresh instance.
        CallByName(thisobj, tmpstr, CallType.Method, tableNumber, outRfname, append)
    End Sub
    Public Function wrtPopslt(ByVal popsltStr As String) As String
        ' The subset data step always reads EvsaTratats into a0.ssdname. A non-blank condition
        ' adds an if filter and a closing run.
        Dim tmpstr As String = "DATA " & a0.ssdname & "; set EvsaTratats;"
        If Trim(popsltStr) > "" Then
            tmpstr = tmpstr & "if " & popsltStr & ";run;"
        End If
        Return tmpstr
    End Function
    Public Function wrtCompleteObs(ByVal vlist As String) As String
        Dim tmpstr As String = "DATA " + a0.ssdname + "; set " + a0.ssdname + ";"
        Dim idx As Integer
        Dim var() As String = Split(StrmultipleSpace2oneSpace(Trim(vlist)), " ")
        For idx = 0 To UBound(var)
            If Trim(var(idx)) > "" Then
                ' A SAS missing numeric value is "."; one delete line per variable keeps only rows
                ' that are complete on all listed variables.
                tmpstr = tmpstr & vbCrLf & "  if " & var(idx) & "=. then delete;"
            End If
        Next
        tmpstr = tmpstr & vbCrLf & "RUN;"
        Return tmpstr
    End Function

    Public Sub wrt101(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim strtbtitle() As String
        Dim strtbvset() As String
        Dim i As Integer
        Dim s As StreamWriter
        Dim fname As Object

        ' Field 1 of the title record gives the output name through fname2name. In the settings
        ' record, field 0 is the variable list, field 1 is the null value and field 3 is the
        ' subset condition.
        strtbtitle = Split(a0.strtbtitle(tableNumber), vbNullChar)
        strtbvset = Split(a0.strtbvset(tableNumber), vbNullChar)
        ' Passing append as true adds this program after earlier tables in the same file, while
        ' false overwrites the file.
        s = New StreamWriter(outRfname, append)
        fname = fname2name(strtbtitle(1))

        s.WriteLine(wrtPopslt(strtbvset(3)))
        ' setXvar must run before the loop below, since that loop reads nx and x.
        setXvar(strtbvset(0))

        If (a0.runpcsas = True) Then
            ' When run on PC SAS, output goes to a folder named after the table under a0.wkpath.
            ' Otherwise the path macro is empty.
            s.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            s.WriteLine("%let _workpath_=;")
        End If
        s.WriteLine("%let outfile=" & fname & ";")
        s.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If strtbvset(3) > "" Then
            ' Embedded quotes are doubled so the condition prints inside a SAS string: sex="M"
            ' becomes sex=""M"".
            s.WriteLine("TITLE;PROC IML;reset nocenter;print " + """Using subset of data: " + strtbvset(3).Replace("""", """""") + """;QUIT;")
        End If

        For i = 0 To nx - 1
            ' Each variable gets its own PNG file, named from the outfile base with the variable
            ' appended, for its histogram with a normal curve.
            s.WriteLine("filename gsasfile " + """&_workpath_&outfile._" + x(i) + ".png"";")
            s.WriteLine("goptions reset=all rotate DEVICE=png GACCESS=gsasfile;")
            s.WriteLine("PROC UNIVARIATE NORMAL PLOT DATA=" + a0.ssdname + ";")
            s.WriteLine("var " + x(i) + ";histogram " + x(i) + "/normal;")
            s.WriteLine("RUN;")
        Next
        s.WriteLine("ods html close;")
        s.Close()
    End Sub
    Public Sub wrt111(ByVal tableNumber As Integer, ByVal outRfname As String, ByVal append As Boolean)
        Dim strtbtitle() As String
        Dim strtbvset() As String
        Dim s As StreamWriter
        Dim fname As Object

        strtbtitle = Split(a0.strtbtitle(tableNumber), vbNullChar)
        strtbvset = Split(a0.strtbvset(tableNumber), vbNullChar)
        s = New StreamWriter(outRfname, append)
        fname = fname2name(strtbtitle(1))

        s.WriteLine(wrtPopslt(strtbvset(3)))

        If (a0.runpcsas = True) Then
            s.WriteLine("%let _workpath_=" & a0.wkpath & "\" & fname & "\;")
        Else
            s.WriteLine("%let _workpath_=;")
        End If
        s.WriteLine("%let outfile=" & fname & ";")
        s.WriteLine("ods html body=""&_workpath_&outfile..htm"";")
        If strtbvset(3) > "" Then
            s.WriteLine("TITLE;PROC IML;reset nocenter;print " + """Using subset of data: " + strtbvset(3).Replace("""", """""") + """;QUIT;")
        End If

        ' The value in field 1 of the settings record becomes the t-test's null-hypothesis mean.
        s.WriteLine("PROC TTEST DATA=" + a0.ssdname + " H0=" + strtbvset(1) + ";")
        s.WriteLine("  VAR " + vlist2lines(strtbvset(0)) + ";")
        s.WriteLine("RUN;")
        s.WriteLine("ods html close;")
        s.Close()
    End Sub
End Class
