Partial Class aa_macros
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.datadst = New System.Windows.Forms.TextBox()
        Me.datapath = New System.Windows.Forms.TextBox()
        Me.nonmissv = New System.Windows.Forms.TextBox()
        Me.matchv = New System.Windows.Forms.TextBox()
        Me.unmatchv = New System.Windows.Forms.TextBox()
        Me.cgrpx = New System.Windows.Forms.TextBox()
        Me.getnc = New System.Windows.Forms.TextBox()
        Me.vzscore = New System.Windows.Forms.TextBox()
        Me.rcdvar = New System.Windows.Forms.TextBox()
        Me.vtypechg = New System.Windows.Forms.TextBox()
        Me.dtsmrge = New System.Windows.Forms.TextBox()
        Me.wordcnt = New System.Windows.Forms.TextBox()
        Me.mobs2onec = New System.Windows.Forms.TextBox()
        Me.mobs2one = New System.Windows.Forms.TextBox()
        Me.varspctl = New System.Windows.Forms.TextBox()
        Me.repeatd = New System.Windows.Forms.TextBox()
        Me.dummyv = New System.Windows.Forms.TextBox()
        Me.classvtxt2dt = New System.Windows.Forms.TextBox()
        Me.mplot = New System.Windows.Forms.TextBox()
        Me.greplay = New System.Windows.Forms.TextBox()
        Me.data2htm = New System.Windows.Forms.TextBox()
        Me.matchcov = New System.Windows.Forms.TextBox()
        Me.wrlabels = New System.Windows.Forms.TextBox()
        Me.getvclabel = New System.Windows.Forms.TextBox()
        Me.getvarlabel = New System.Windows.Forms.TextBox()
        Me.sltobs = New System.Windows.Forms.TextBox()
        Me.s6_km = New System.Windows.Forms.TextBox()
        Me.s9_manova = New System.Windows.Forms.TextBox()
        Me.s9_mahalanobis = New System.Windows.Forms.TextBox()
        Me.s9_mvpfl = New System.Windows.Forms.TextBox()
        Me.s9_mvt2 = New System.Windows.Forms.TextBox()
        Me.t0_popslt = New System.Windows.Forms.TextBox()
        Me.t1_desp = New System.Windows.Forms.TextBox()
        Me.t2_ureg = New System.Windows.Forms.TextBox()
        Me.wrtvformat = New System.Windows.Forms.TextBox()
        Me.pplot = New System.Windows.Forms.TextBox()
        Me._getn = New System.Windows.Forms.TextBox()
        Me.ranks = New System.Windows.Forms.TextBox()
        Me.d1_sltobsvar = New System.Windows.Forms.TextBox()
        Me.g0_rpdiag = New System.Windows.Forms.TextBox()
        Me.g1_gam = New System.Windows.Forms.TextBox()
        Me.g2_km = New System.Windows.Forms.TextBox()
        Me.s5_mixpfl = New System.Windows.Forms.TextBox()
        Me.s5_mixrdm = New System.Windows.Forms.TextBox()
        Me.s4_icc = New System.Windows.Forms.TextBox()
        Me.residpred = New System.Windows.Forms.TextBox()
        Me.repeatd1 = New System.Windows.Forms.TextBox()
        Me.d3_dtappend = New System.Windows.Forms.TextBox()
        Me.d3_dtupdate = New System.Windows.Forms.TextBox()
        Me.d4_mvar2mobs = New System.Windows.Forms.TextBox()
        Me.d5_mobs2mvar = New System.Windows.Forms.TextBox()
        Me.d6_idwinstat = New System.Windows.Forms.TextBox()
        Me.id_stat = New System.Windows.Forms.TextBox()
        Me.id_reg = New System.Windows.Forms.TextBox()
        Me.id_win = New System.Windows.Forms.TextBox()
        Me.idt_win = New System.Windows.Forms.TextBox()
        Me.win_stat = New System.Windows.Forms.TextBox()
        Me.menuhtm = New System.Windows.Forms.TextBox()
        Me.t3_sreg = New System.Windows.Forms.TextBox()
        Me.win_reg = New System.Windows.Forms.TextBox()
        Me.t4_mxx0 = New System.Windows.Forms.TextBox()
        Me.t4_mreg = New System.Windows.Forms.TextBox()
        Me.t4_mcx1 = New System.Windows.Forms.TextBox()
        Me.t5_iacxx = New System.Windows.Forms.TextBox()
        Me.t5_ia = New System.Windows.Forms.TextBox()
        Me.t5_iacx2 = New System.Windows.Forms.TextBox()
        Me.t4_mxx1 = New System.Windows.Forms.TextBox()
        Me.pwreg0 = New System.Windows.Forms.TextBox()
        Me.t7_phreg = New System.Windows.Forms.TextBox()
        Me.t8_pwreg = New System.Windows.Forms.TextBox()
        Me.t6_covchk = New System.Windows.Forms.TextBox()
        Me.ped2snp = New System.Windows.Forms.TextBox()
        Me.snpreg = New System.Windows.Forms.TextBox()
        Me.snplsmean = New System.Windows.Forms.TextBox()
        Me.snpfreq = New System.Windows.Forms.TextBox()
        Me.fdr = New System.Windows.Forms.TextBox()
        Me.t9_snp = New System.Windows.Forms.TextBox()
        Me.t_auto = New System.Windows.Forms.TextBox()
        Me.varchr2num = New System.Windows.Forms.TextBox()
        Me.d7_mltid = New System.Windows.Forms.TextBox()
        Me.databook = New System.Windows.Forms.TextBox()
        Me.datadsthtm = New System.Windows.Forms.TextBox()
        Me.datavchkhtm = New System.Windows.Forms.TextBox()
        Me.ssd2epd = New System.Windows.Forms.TextBox()
        Me.vlchg = New System.Windows.Forms.TextBox()
        Me.dtsrpt = New System.Windows.Forms.TextBox()
        Me.d8_varstat = New System.Windows.Forms.TextBox()
        Me.obsstat = New System.Windows.Forms.TextBox()
        Me.obsreg = New System.Windows.Forms.TextBox()
        Me.obsaov = New System.Windows.Forms.TextBox()
        Me.d9_missrpt = New System.Windows.Forms.TextBox()
        Me.obspfl = New System.Windows.Forms.TextBox()
        Me.wrtreadtxt = New System.Windows.Forms.TextBox()
        Me.readtxtfiles = New System.Windows.Forms.TextBox()
        Me.readprojtxtfiles = New System.Windows.Forms.TextBox()
        Me.string2dtname = New System.Windows.Forms.TextBox()
        Me.getdlm = New System.Windows.Forms.TextBox()
        Me.t2_umean = New System.Windows.Forms.TextBox()
        Me.t2_ureg0 = New System.Windows.Forms.TextBox()
        Me.ssd2dat = New System.Windows.Forms.TextBox()
        Me.chkvarname = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'datadst
        '
        Me.datadst.Location = New System.Drawing.Point(7, 7)
        Me.datadst.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.datadst.Multiline = True
        Me.datadst.Name = "datadst"
        Me.datadst.Size = New System.Drawing.Size(152, 24)
        Me.datadst.TabIndex = 51
        '
        'datapath
        '
        Me.datapath.Location = New System.Drawing.Point(7, 34)
        Me.datapath.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.datapath.Multiline = True
        Me.datapath.Name = "datapath"
        Me.datapath.Size = New System.Drawing.Size(152, 24)
        Me.datapath.TabIndex = 53
        '
        'nonmissv
        '
        Me.nonmissv.Location = New System.Drawing.Point(7, 66)
        Me.nonmissv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nonmissv.Multiline = True
        Me.nonmissv.Name = "nonmissv"
        Me.nonmissv.Size = New System.Drawing.Size(152, 24)
        Me.nonmissv.TabIndex = 54
        '
        'matchv
        '
        Me.matchv.Location = New System.Drawing.Point(7, 97)
        Me.matchv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.matchv.Multiline = True
        Me.matchv.Name = "matchv"
        Me.matchv.Size = New System.Drawing.Size(152, 24)
        Me.matchv.TabIndex = 55
        '
        'unmatchv
        '
        Me.unmatchv.Location = New System.Drawing.Point(7, 127)
        Me.unmatchv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.unmatchv.Multiline = True
        Me.unmatchv.Name = "unmatchv"
        Me.unmatchv.Size = New System.Drawing.Size(152, 24)
        Me.unmatchv.TabIndex = 56
        '
        'cgrpx
        '
        Me.cgrpx.Location = New System.Drawing.Point(200, 98)
        Me.cgrpx.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cgrpx.Multiline = True
        Me.cgrpx.Name = "cgrpx"
        Me.cgrpx.Size = New System.Drawing.Size(165, 24)
        Me.cgrpx.TabIndex = 57
        '
        'getnc
        '
        Me.getnc.Location = New System.Drawing.Point(200, 66)
        Me.getnc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.getnc.Multiline = True
        Me.getnc.Name = "getnc"
        Me.getnc.Size = New System.Drawing.Size(165, 24)
        Me.getnc.TabIndex = 58
        '
        'vzscore
        '
        Me.vzscore.Location = New System.Drawing.Point(200, 34)
        Me.vzscore.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vzscore.Multiline = True
        Me.vzscore.Name = "vzscore"
        Me.vzscore.Size = New System.Drawing.Size(165, 24)
        Me.vzscore.TabIndex = 59
        '
        'rcdvar
        '
        Me.rcdvar.Location = New System.Drawing.Point(7, 316)
        Me.rcdvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rcdvar.Multiline = True
        Me.rcdvar.Name = "rcdvar"
        Me.rcdvar.Size = New System.Drawing.Size(152, 24)
        Me.rcdvar.TabIndex = 61
        Me.rcdvar.Text = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'vtypechg
        '
        Me.vtypechg.Location = New System.Drawing.Point(7, 284)
        Me.vtypechg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vtypechg.Multiline = True
        Me.vtypechg.Name = "vtypechg"
        Me.vtypechg.Size = New System.Drawing.Size(152, 24)
        Me.vtypechg.TabIndex = 62
        '
        'dtsmrge
        '
        Me.dtsmrge.Location = New System.Drawing.Point(7, 252)
        Me.dtsmrge.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtsmrge.Multiline = True
        Me.dtsmrge.Name = "dtsmrge"
        Me.dtsmrge.Size = New System.Drawing.Size(152, 24)
        Me.dtsmrge.TabIndex = 63
        '
        'wordcnt
        '
        Me.wordcnt.Location = New System.Drawing.Point(7, 188)
        Me.wordcnt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.wordcnt.Multiline = True
        Me.wordcnt.Name = "wordcnt"
        Me.wordcnt.Size = New System.Drawing.Size(152, 24)
        Me.wordcnt.TabIndex = 64
        '
        'mobs2onec
        '
        Me.mobs2onec.Location = New System.Drawing.Point(7, 220)
        Me.mobs2onec.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mobs2onec.Multiline = True
        Me.mobs2onec.Name = "mobs2onec"
        Me.mobs2onec.Size = New System.Drawing.Size(152, 24)
        Me.mobs2onec.TabIndex = 65
        '
        'mobs2one
        '
        Me.mobs2one.Location = New System.Drawing.Point(7, 156)
        Me.mobs2one.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mobs2one.Multiline = True
        Me.mobs2one.Name = "mobs2one"
        Me.mobs2one.Size = New System.Drawing.Size(152, 24)
        Me.mobs2one.TabIndex = 66
        '
        'varspctl
        '
        Me.varspctl.Location = New System.Drawing.Point(200, 130)
        Me.varspctl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.varspctl.Multiline = True
        Me.varspctl.Name = "varspctl"
        Me.varspctl.Size = New System.Drawing.Size(165, 24)
        Me.varspctl.TabIndex = 70
        '
        'repeatd
        '
        Me.repeatd.Location = New System.Drawing.Point(200, 158)
        Me.repeatd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.repeatd.Multiline = True
        Me.repeatd.Name = "repeatd"
        Me.repeatd.Size = New System.Drawing.Size(165, 24)
        Me.repeatd.TabIndex = 69
        '
        'dummyv
        '
        Me.dummyv.Location = New System.Drawing.Point(200, 190)
        Me.dummyv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dummyv.Multiline = True
        Me.dummyv.Name = "dummyv"
        Me.dummyv.Size = New System.Drawing.Size(165, 24)
        Me.dummyv.TabIndex = 68
        '
        'classvtxt2dt
        '
        Me.classvtxt2dt.Location = New System.Drawing.Point(200, 222)
        Me.classvtxt2dt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.classvtxt2dt.Multiline = True
        Me.classvtxt2dt.Name = "classvtxt2dt"
        Me.classvtxt2dt.Size = New System.Drawing.Size(165, 24)
        Me.classvtxt2dt.TabIndex = 67
        '
        'mplot
        '
        Me.mplot.Location = New System.Drawing.Point(201, 576)
        Me.mplot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mplot.Multiline = True
        Me.mplot.Name = "mplot"
        Me.mplot.Size = New System.Drawing.Size(165, 24)
        Me.mplot.TabIndex = 74
        '
        'greplay
        '
        Me.greplay.Location = New System.Drawing.Point(201, 603)
        Me.greplay.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.greplay.Multiline = True
        Me.greplay.Name = "greplay"
        Me.greplay.Size = New System.Drawing.Size(165, 24)
        Me.greplay.TabIndex = 73
        '
        'data2htm
        '
        Me.data2htm.Location = New System.Drawing.Point(201, 415)
        Me.data2htm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.data2htm.Multiline = True
        Me.data2htm.Name = "data2htm"
        Me.data2htm.Size = New System.Drawing.Size(163, 24)
        Me.data2htm.TabIndex = 72
        '
        'matchcov
        '
        Me.matchcov.Location = New System.Drawing.Point(8, 410)
        Me.matchcov.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.matchcov.Multiline = True
        Me.matchcov.Name = "matchcov"
        Me.matchcov.Size = New System.Drawing.Size(149, 24)
        Me.matchcov.TabIndex = 71
        '
        'wrlabels
        '
        Me.wrlabels.Location = New System.Drawing.Point(200, 379)
        Me.wrlabels.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.wrlabels.Multiline = True
        Me.wrlabels.Name = "wrlabels"
        Me.wrlabels.Size = New System.Drawing.Size(152, 24)
        Me.wrlabels.TabIndex = 78
        '
        'getvclabel
        '
        Me.getvclabel.Location = New System.Drawing.Point(203, 478)
        Me.getvclabel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.getvclabel.Multiline = True
        Me.getvclabel.Name = "getvclabel"
        Me.getvclabel.Size = New System.Drawing.Size(165, 24)
        Me.getvclabel.TabIndex = 77
        '
        'getvarlabel
        '
        Me.getvarlabel.Location = New System.Drawing.Point(203, 510)
        Me.getvarlabel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.getvarlabel.Multiline = True
        Me.getvarlabel.Name = "getvarlabel"
        Me.getvarlabel.Size = New System.Drawing.Size(165, 24)
        Me.getvarlabel.TabIndex = 76
        '
        'sltobs
        '
        Me.sltobs.Location = New System.Drawing.Point(375, 39)
        Me.sltobs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sltobs.Multiline = True
        Me.sltobs.Name = "sltobs"
        Me.sltobs.Size = New System.Drawing.Size(181, 24)
        Me.sltobs.TabIndex = 75
        '
        's6_km
        '
        Me.s6_km.Location = New System.Drawing.Point(724, 287)
        Me.s6_km.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s6_km.Multiline = True
        Me.s6_km.Name = "s6_km"
        Me.s6_km.Size = New System.Drawing.Size(165, 24)
        Me.s6_km.TabIndex = 82
        '
        's9_manova
        '
        Me.s9_manova.Location = New System.Drawing.Point(724, 379)
        Me.s9_manova.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s9_manova.Multiline = True
        Me.s9_manova.Name = "s9_manova"
        Me.s9_manova.Size = New System.Drawing.Size(165, 24)
        Me.s9_manova.TabIndex = 81
        '
        's9_mahalanobis
        '
        Me.s9_mahalanobis.Location = New System.Drawing.Point(724, 410)
        Me.s9_mahalanobis.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s9_mahalanobis.Multiline = True
        Me.s9_mahalanobis.Name = "s9_mahalanobis"
        Me.s9_mahalanobis.Size = New System.Drawing.Size(184, 24)
        Me.s9_mahalanobis.TabIndex = 80
        '
        's9_mvpfl
        '
        Me.s9_mvpfl.Location = New System.Drawing.Point(724, 320)
        Me.s9_mvpfl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s9_mvpfl.Multiline = True
        Me.s9_mvpfl.Name = "s9_mvpfl"
        Me.s9_mvpfl.Size = New System.Drawing.Size(165, 24)
        Me.s9_mvpfl.TabIndex = 79
        '
        's9_mvt2
        '
        Me.s9_mvt2.Location = New System.Drawing.Point(724, 348)
        Me.s9_mvt2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s9_mvt2.Multiline = True
        Me.s9_mvt2.Name = "s9_mvt2"
        Me.s9_mvt2.Size = New System.Drawing.Size(165, 24)
        Me.s9_mvt2.TabIndex = 86
        '
        't0_popslt
        '
        Me.t0_popslt.Location = New System.Drawing.Point(565, 132)
        Me.t0_popslt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t0_popslt.Multiline = True
        Me.t0_popslt.Name = "t0_popslt"
        Me.t0_popslt.Size = New System.Drawing.Size(149, 24)
        Me.t0_popslt.TabIndex = 85
        '
        't1_desp
        '
        Me.t1_desp.Location = New System.Drawing.Point(565, 164)
        Me.t1_desp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t1_desp.Multiline = True
        Me.t1_desp.Name = "t1_desp"
        Me.t1_desp.Size = New System.Drawing.Size(149, 24)
        Me.t1_desp.TabIndex = 84
        '
        't2_ureg
        '
        Me.t2_ureg.Location = New System.Drawing.Point(928, 53)
        Me.t2_ureg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t2_ureg.Multiline = True
        Me.t2_ureg.Name = "t2_ureg"
        Me.t2_ureg.Size = New System.Drawing.Size(149, 24)
        Me.t2_ureg.TabIndex = 83
        '
        'wrtvformat
        '
        Me.wrtvformat.Location = New System.Drawing.Point(200, 254)
        Me.wrtvformat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.wrtvformat.Multiline = True
        Me.wrtvformat.Name = "wrtvformat"
        Me.wrtvformat.Size = New System.Drawing.Size(165, 24)
        Me.wrtvformat.TabIndex = 90
        '
        'pplot
        '
        Me.pplot.Location = New System.Drawing.Point(200, 281)
        Me.pplot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pplot.Multiline = True
        Me.pplot.Name = "pplot"
        Me.pplot.Size = New System.Drawing.Size(165, 24)
        Me.pplot.TabIndex = 89
        '
        '_getn
        '
        Me._getn.Location = New System.Drawing.Point(200, 313)
        Me._getn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me._getn.Multiline = True
        Me._getn.Name = "_getn"
        Me._getn.Size = New System.Drawing.Size(165, 24)
        Me._getn.TabIndex = 88
        '
        'ranks
        '
        Me.ranks.Location = New System.Drawing.Point(7, 348)
        Me.ranks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ranks.Multiline = True
        Me.ranks.Name = "ranks"
        Me.ranks.Size = New System.Drawing.Size(152, 24)
        Me.ranks.TabIndex = 87
        '
        'd1_sltobsvar
        '
        Me.d1_sltobsvar.Location = New System.Drawing.Point(375, 7)
        Me.d1_sltobsvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d1_sltobsvar.Multiline = True
        Me.d1_sltobsvar.Name = "d1_sltobsvar"
        Me.d1_sltobsvar.Size = New System.Drawing.Size(181, 24)
        Me.d1_sltobsvar.TabIndex = 94
        '
        'g0_rpdiag
        '
        Me.g0_rpdiag.Location = New System.Drawing.Point(565, 38)
        Me.g0_rpdiag.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.g0_rpdiag.Multiline = True
        Me.g0_rpdiag.Name = "g0_rpdiag"
        Me.g0_rpdiag.Size = New System.Drawing.Size(149, 24)
        Me.g0_rpdiag.TabIndex = 93
        '
        'g1_gam
        '
        Me.g1_gam.Location = New System.Drawing.Point(565, 69)
        Me.g1_gam.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.g1_gam.Multiline = True
        Me.g1_gam.Name = "g1_gam"
        Me.g1_gam.Size = New System.Drawing.Size(149, 24)
        Me.g1_gam.TabIndex = 92
        '
        'g2_km
        '
        Me.g2_km.Location = New System.Drawing.Point(565, 100)
        Me.g2_km.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.g2_km.Multiline = True
        Me.g2_km.Name = "g2_km"
        Me.g2_km.Size = New System.Drawing.Size(149, 24)
        Me.g2_km.TabIndex = 91
        '
        's5_mixpfl
        '
        Me.s5_mixpfl.Location = New System.Drawing.Point(724, 255)
        Me.s5_mixpfl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s5_mixpfl.Multiline = True
        Me.s5_mixpfl.Name = "s5_mixpfl"
        Me.s5_mixpfl.Size = New System.Drawing.Size(165, 24)
        Me.s5_mixpfl.TabIndex = 98
        '
        's5_mixrdm
        '
        Me.s5_mixrdm.Location = New System.Drawing.Point(724, 225)
        Me.s5_mixrdm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s5_mixrdm.Multiline = True
        Me.s5_mixrdm.Name = "s5_mixrdm"
        Me.s5_mixrdm.Size = New System.Drawing.Size(165, 24)
        Me.s5_mixrdm.TabIndex = 97
        '
        's4_icc
        '
        Me.s4_icc.Location = New System.Drawing.Point(724, 197)
        Me.s4_icc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.s4_icc.Multiline = True
        Me.s4_icc.Name = "s4_icc"
        Me.s4_icc.Size = New System.Drawing.Size(165, 24)
        Me.s4_icc.TabIndex = 96
        '
        'residpred
        '
        Me.residpred.Location = New System.Drawing.Point(724, 10)
        Me.residpred.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.residpred.Multiline = True
        Me.residpred.Name = "residpred"
        Me.residpred.Size = New System.Drawing.Size(165, 24)
        Me.residpred.TabIndex = 95
        '
        'repeatd1
        '
        Me.repeatd1.Location = New System.Drawing.Point(200, 7)
        Me.repeatd1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.repeatd1.Multiline = True
        Me.repeatd1.Name = "repeatd1"
        Me.repeatd1.Size = New System.Drawing.Size(165, 24)
        Me.repeatd1.TabIndex = 102
        '
        'd3_dtappend
        '
        Me.d3_dtappend.Location = New System.Drawing.Point(375, 69)
        Me.d3_dtappend.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d3_dtappend.Multiline = True
        Me.d3_dtappend.Name = "d3_dtappend"
        Me.d3_dtappend.Size = New System.Drawing.Size(181, 24)
        Me.d3_dtappend.TabIndex = 101
        '
        'd3_dtupdate
        '
        Me.d3_dtupdate.Location = New System.Drawing.Point(375, 101)
        Me.d3_dtupdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d3_dtupdate.Multiline = True
        Me.d3_dtupdate.Name = "d3_dtupdate"
        Me.d3_dtupdate.Size = New System.Drawing.Size(181, 24)
        Me.d3_dtupdate.TabIndex = 100
        '
        'd4_mvar2mobs
        '
        Me.d4_mvar2mobs.Location = New System.Drawing.Point(375, 133)
        Me.d4_mvar2mobs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d4_mvar2mobs.Multiline = True
        Me.d4_mvar2mobs.Name = "d4_mvar2mobs"
        Me.d4_mvar2mobs.Size = New System.Drawing.Size(181, 24)
        Me.d4_mvar2mobs.TabIndex = 99
        '
        'd5_mobs2mvar
        '
        Me.d5_mobs2mvar.Location = New System.Drawing.Point(375, 161)
        Me.d5_mobs2mvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d5_mobs2mvar.Multiline = True
        Me.d5_mobs2mvar.Name = "d5_mobs2mvar"
        Me.d5_mobs2mvar.Size = New System.Drawing.Size(181, 24)
        Me.d5_mobs2mvar.TabIndex = 106
        '
        'd6_idwinstat
        '
        Me.d6_idwinstat.Location = New System.Drawing.Point(375, 188)
        Me.d6_idwinstat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d6_idwinstat.Multiline = True
        Me.d6_idwinstat.Name = "d6_idwinstat"
        Me.d6_idwinstat.Size = New System.Drawing.Size(181, 24)
        Me.d6_idwinstat.TabIndex = 105
        '
        'id_stat
        '
        Me.id_stat.Location = New System.Drawing.Point(375, 447)
        Me.id_stat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.id_stat.Multiline = True
        Me.id_stat.Name = "id_stat"
        Me.id_stat.Size = New System.Drawing.Size(181, 24)
        Me.id_stat.TabIndex = 104
        '
        'id_reg
        '
        Me.id_reg.Location = New System.Drawing.Point(377, 475)
        Me.id_reg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.id_reg.Multiline = True
        Me.id_reg.Name = "id_reg"
        Me.id_reg.Size = New System.Drawing.Size(181, 24)
        Me.id_reg.TabIndex = 103
        '
        'id_win
        '
        Me.id_win.Location = New System.Drawing.Point(375, 511)
        Me.id_win.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.id_win.Multiline = True
        Me.id_win.Name = "id_win"
        Me.id_win.Size = New System.Drawing.Size(181, 24)
        Me.id_win.TabIndex = 110
        '
        'idt_win
        '
        Me.idt_win.Location = New System.Drawing.Point(375, 543)
        Me.idt_win.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.idt_win.Multiline = True
        Me.idt_win.Name = "idt_win"
        Me.idt_win.Size = New System.Drawing.Size(181, 24)
        Me.idt_win.TabIndex = 109
        '
        'win_stat
        '
        Me.win_stat.Location = New System.Drawing.Point(375, 571)
        Me.win_stat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.win_stat.Multiline = True
        Me.win_stat.Name = "win_stat"
        Me.win_stat.Size = New System.Drawing.Size(181, 24)
        Me.win_stat.TabIndex = 108
        '
        'menuhtm
        '
        Me.menuhtm.Location = New System.Drawing.Point(200, 348)
        Me.menuhtm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.menuhtm.Multiline = True
        Me.menuhtm.Name = "menuhtm"
        Me.menuhtm.Size = New System.Drawing.Size(165, 24)
        Me.menuhtm.TabIndex = 107
        '
        't3_sreg
        '
        Me.t3_sreg.Location = New System.Drawing.Point(565, 225)
        Me.t3_sreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t3_sreg.Multiline = True
        Me.t3_sreg.Name = "t3_sreg"
        Me.t3_sreg.Size = New System.Drawing.Size(149, 24)
        Me.t3_sreg.TabIndex = 112
        '
        'win_reg
        '
        Me.win_reg.Location = New System.Drawing.Point(375, 603)
        Me.win_reg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.win_reg.Multiline = True
        Me.win_reg.Name = "win_reg"
        Me.win_reg.Size = New System.Drawing.Size(181, 24)
        Me.win_reg.TabIndex = 111
        '
        't4_mxx0
        '
        Me.t4_mxx0.Location = New System.Drawing.Point(565, 321)
        Me.t4_mxx0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t4_mxx0.Multiline = True
        Me.t4_mxx0.Name = "t4_mxx0"
        Me.t4_mxx0.Size = New System.Drawing.Size(149, 24)
        Me.t4_mxx0.TabIndex = 115
        '
        't4_mreg
        '
        Me.t4_mreg.Location = New System.Drawing.Point(565, 257)
        Me.t4_mreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t4_mreg.Multiline = True
        Me.t4_mreg.Name = "t4_mreg"
        Me.t4_mreg.Size = New System.Drawing.Size(149, 24)
        Me.t4_mreg.TabIndex = 114
        '
        't4_mcx1
        '
        Me.t4_mcx1.Location = New System.Drawing.Point(565, 289)
        Me.t4_mcx1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t4_mcx1.Multiline = True
        Me.t4_mcx1.Name = "t4_mcx1"
        Me.t4_mcx1.Size = New System.Drawing.Size(149, 24)
        Me.t4_mcx1.TabIndex = 113
        '
        't5_iacxx
        '
        Me.t5_iacxx.Location = New System.Drawing.Point(565, 449)
        Me.t5_iacxx.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t5_iacxx.Multiline = True
        Me.t5_iacxx.Name = "t5_iacxx"
        Me.t5_iacxx.Size = New System.Drawing.Size(149, 24)
        Me.t5_iacxx.TabIndex = 119
        '
        't5_ia
        '
        Me.t5_ia.Location = New System.Drawing.Point(565, 385)
        Me.t5_ia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t5_ia.Multiline = True
        Me.t5_ia.Name = "t5_ia"
        Me.t5_ia.Size = New System.Drawing.Size(149, 24)
        Me.t5_ia.TabIndex = 118
        '
        't5_iacx2
        '
        Me.t5_iacx2.Location = New System.Drawing.Point(565, 417)
        Me.t5_iacx2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t5_iacx2.Multiline = True
        Me.t5_iacx2.Name = "t5_iacx2"
        Me.t5_iacx2.Size = New System.Drawing.Size(149, 24)
        Me.t5_iacx2.TabIndex = 117
        '
        't4_mxx1
        '
        Me.t4_mxx1.Location = New System.Drawing.Point(565, 353)
        Me.t4_mxx1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t4_mxx1.Multiline = True
        Me.t4_mxx1.Name = "t4_mxx1"
        Me.t4_mxx1.Size = New System.Drawing.Size(149, 24)
        Me.t4_mxx1.TabIndex = 116
        '
        'pwreg0
        '
        Me.pwreg0.Location = New System.Drawing.Point(565, 571)
        Me.pwreg0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pwreg0.Multiline = True
        Me.pwreg0.Name = "pwreg0"
        Me.pwreg0.Size = New System.Drawing.Size(149, 24)
        Me.pwreg0.TabIndex = 123
        '
        't7_phreg
        '
        Me.t7_phreg.Location = New System.Drawing.Point(565, 507)
        Me.t7_phreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t7_phreg.Multiline = True
        Me.t7_phreg.Name = "t7_phreg"
        Me.t7_phreg.Size = New System.Drawing.Size(149, 24)
        Me.t7_phreg.TabIndex = 122
        '
        't8_pwreg
        '
        Me.t8_pwreg.Location = New System.Drawing.Point(565, 535)
        Me.t8_pwreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t8_pwreg.Multiline = True
        Me.t8_pwreg.Name = "t8_pwreg"
        Me.t8_pwreg.Size = New System.Drawing.Size(149, 24)
        Me.t8_pwreg.TabIndex = 121
        '
        't6_covchk
        '
        Me.t6_covchk.Location = New System.Drawing.Point(565, 481)
        Me.t6_covchk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t6_covchk.Multiline = True
        Me.t6_covchk.Name = "t6_covchk"
        Me.t6_covchk.Size = New System.Drawing.Size(149, 24)
        Me.t6_covchk.TabIndex = 120
        '
        'ped2snp
        '
        Me.ped2snp.Location = New System.Drawing.Point(724, 74)
        Me.ped2snp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ped2snp.Multiline = True
        Me.ped2snp.Name = "ped2snp"
        Me.ped2snp.Size = New System.Drawing.Size(165, 24)
        Me.ped2snp.TabIndex = 124
        '
        'snpreg
        '
        Me.snpreg.Location = New System.Drawing.Point(724, 42)
        Me.snpreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.snpreg.Multiline = True
        Me.snpreg.Name = "snpreg"
        Me.snpreg.Size = New System.Drawing.Size(165, 24)
        Me.snpreg.TabIndex = 125
        '
        'snplsmean
        '
        Me.snplsmean.Location = New System.Drawing.Point(724, 135)
        Me.snplsmean.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.snplsmean.Multiline = True
        Me.snplsmean.Name = "snplsmean"
        Me.snplsmean.Size = New System.Drawing.Size(165, 24)
        Me.snplsmean.TabIndex = 126
        '
        'snpfreq
        '
        Me.snpfreq.Location = New System.Drawing.Point(724, 164)
        Me.snpfreq.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.snpfreq.Multiline = True
        Me.snpfreq.Name = "snpfreq"
        Me.snpfreq.Size = New System.Drawing.Size(165, 24)
        Me.snpfreq.TabIndex = 127
        '
        'fdr
        '
        Me.fdr.Location = New System.Drawing.Point(724, 106)
        Me.fdr.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fdr.Multiline = True
        Me.fdr.Name = "fdr"
        Me.fdr.Size = New System.Drawing.Size(165, 24)
        Me.fdr.TabIndex = 128
        '
        't9_snp
        '
        Me.t9_snp.Location = New System.Drawing.Point(565, 603)
        Me.t9_snp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t9_snp.Multiline = True
        Me.t9_snp.Name = "t9_snp"
        Me.t9_snp.Size = New System.Drawing.Size(149, 24)
        Me.t9_snp.TabIndex = 129
        '
        't_auto
        '
        Me.t_auto.Location = New System.Drawing.Point(565, 7)
        Me.t_auto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t_auto.Multiline = True
        Me.t_auto.Name = "t_auto"
        Me.t_auto.Size = New System.Drawing.Size(149, 24)
        Me.t_auto.TabIndex = 130
        '
        'varchr2num
        '
        Me.varchr2num.Location = New System.Drawing.Point(203, 542)
        Me.varchr2num.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.varchr2num.Multiline = True
        Me.varchr2num.Name = "varchr2num"
        Me.varchr2num.Size = New System.Drawing.Size(164, 24)
        Me.varchr2num.TabIndex = 131
        '
        'd7_mltid
        '
        Me.d7_mltid.Location = New System.Drawing.Point(375, 220)
        Me.d7_mltid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d7_mltid.Multiline = True
        Me.d7_mltid.Name = "d7_mltid"
        Me.d7_mltid.Size = New System.Drawing.Size(181, 24)
        Me.d7_mltid.TabIndex = 132
        '
        'databook
        '
        Me.databook.Location = New System.Drawing.Point(8, 576)
        Me.databook.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.databook.Multiline = True
        Me.databook.Name = "databook"
        Me.databook.Size = New System.Drawing.Size(152, 24)
        Me.databook.TabIndex = 133
        '
        'datadsthtm
        '
        Me.datadsthtm.Location = New System.Drawing.Point(7, 545)
        Me.datadsthtm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.datadsthtm.Multiline = True
        Me.datadsthtm.Name = "datadsthtm"
        Me.datadsthtm.Size = New System.Drawing.Size(164, 24)
        Me.datadsthtm.TabIndex = 134
        '
        'datavchkhtm
        '
        Me.datavchkhtm.Location = New System.Drawing.Point(7, 603)
        Me.datavchkhtm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.datavchkhtm.Multiline = True
        Me.datavchkhtm.Name = "datavchkhtm"
        Me.datavchkhtm.Size = New System.Drawing.Size(164, 24)
        Me.datavchkhtm.TabIndex = 135
        '
        'ssd2epd
        '
        Me.ssd2epd.Location = New System.Drawing.Point(8, 443)
        Me.ssd2epd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ssd2epd.Multiline = True
        Me.ssd2epd.Name = "ssd2epd"
        Me.ssd2epd.Size = New System.Drawing.Size(152, 24)
        Me.ssd2epd.TabIndex = 136
        '
        'vlchg
        '
        Me.vlchg.Location = New System.Drawing.Point(7, 380)
        Me.vlchg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vlchg.Multiline = True
        Me.vlchg.Name = "vlchg"
        Me.vlchg.Size = New System.Drawing.Size(152, 24)
        Me.vlchg.TabIndex = 137
        '
        'dtsrpt
        '
        Me.dtsrpt.Location = New System.Drawing.Point(200, 447)
        Me.dtsrpt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtsrpt.Multiline = True
        Me.dtsrpt.Name = "dtsrpt"
        Me.dtsrpt.Size = New System.Drawing.Size(152, 24)
        Me.dtsrpt.TabIndex = 138
        '
        'd8_varstat
        '
        Me.d8_varstat.Location = New System.Drawing.Point(375, 256)
        Me.d8_varstat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d8_varstat.Multiline = True
        Me.d8_varstat.Name = "d8_varstat"
        Me.d8_varstat.Size = New System.Drawing.Size(181, 24)
        Me.d8_varstat.TabIndex = 139
        '
        'obsstat
        '
        Me.obsstat.Location = New System.Drawing.Point(377, 352)
        Me.obsstat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.obsstat.Multiline = True
        Me.obsstat.Name = "obsstat"
        Me.obsstat.Size = New System.Drawing.Size(181, 24)
        Me.obsstat.TabIndex = 140
        '
        'obsreg
        '
        Me.obsreg.Location = New System.Drawing.Point(377, 320)
        Me.obsreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.obsreg.Multiline = True
        Me.obsreg.Name = "obsreg"
        Me.obsreg.Size = New System.Drawing.Size(181, 24)
        Me.obsreg.TabIndex = 141
        '
        'obsaov
        '
        Me.obsaov.Location = New System.Drawing.Point(377, 382)
        Me.obsaov.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.obsaov.Multiline = True
        Me.obsaov.Name = "obsaov"
        Me.obsaov.Size = New System.Drawing.Size(181, 24)
        Me.obsaov.TabIndex = 142
        '
        'd9_missrpt
        '
        Me.d9_missrpt.Location = New System.Drawing.Point(375, 284)
        Me.d9_missrpt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.d9_missrpt.Multiline = True
        Me.d9_missrpt.Name = "d9_missrpt"
        Me.d9_missrpt.Size = New System.Drawing.Size(181, 24)
        Me.d9_missrpt.TabIndex = 143
        '
        'obspfl
        '
        Me.obspfl.Location = New System.Drawing.Point(377, 414)
        Me.obspfl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.obspfl.Multiline = True
        Me.obspfl.Name = "obspfl"
        Me.obspfl.Size = New System.Drawing.Size(181, 24)
        Me.obspfl.TabIndex = 144
        '
        'wrtreadtxt
        '
        Me.wrtreadtxt.Location = New System.Drawing.Point(724, 447)
        Me.wrtreadtxt.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.wrtreadtxt.Multiline = True
        Me.wrtreadtxt.Name = "wrtreadtxt"
        Me.wrtreadtxt.Size = New System.Drawing.Size(165, 24)
        Me.wrtreadtxt.TabIndex = 145
        '
        'readtxtfiles
        '
        Me.readtxtfiles.Location = New System.Drawing.Point(724, 481)
        Me.readtxtfiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.readtxtfiles.Multiline = True
        Me.readtxtfiles.Name = "readtxtfiles"
        Me.readtxtfiles.Size = New System.Drawing.Size(165, 24)
        Me.readtxtfiles.TabIndex = 146
        '
        'readprojtxtfiles
        '
        Me.readprojtxtfiles.Location = New System.Drawing.Point(724, 513)
        Me.readprojtxtfiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.readprojtxtfiles.Multiline = True
        Me.readprojtxtfiles.Name = "readprojtxtfiles"
        Me.readprojtxtfiles.Size = New System.Drawing.Size(197, 24)
        Me.readprojtxtfiles.TabIndex = 147
        '
        'string2dtname
        '
        Me.string2dtname.Location = New System.Drawing.Point(724, 542)
        Me.string2dtname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.string2dtname.Multiline = True
        Me.string2dtname.Name = "string2dtname"
        Me.string2dtname.Size = New System.Drawing.Size(165, 24)
        Me.string2dtname.TabIndex = 148
        '
        'getdlm
        '
        Me.getdlm.Location = New System.Drawing.Point(724, 576)
        Me.getdlm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.getdlm.Multiline = True
        Me.getdlm.Name = "getdlm"
        Me.getdlm.Size = New System.Drawing.Size(165, 24)
        Me.getdlm.TabIndex = 149
        '
        't2_umean
        '
        Me.t2_umean.Location = New System.Drawing.Point(928, 21)
        Me.t2_umean.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t2_umean.Multiline = True
        Me.t2_umean.Name = "t2_umean"
        Me.t2_umean.Size = New System.Drawing.Size(149, 24)
        Me.t2_umean.TabIndex = 150
        '
        't2_ureg0
        '
        Me.t2_ureg0.Location = New System.Drawing.Point(928, 85)
        Me.t2_ureg0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.t2_ureg0.Multiline = True
        Me.t2_ureg0.Name = "t2_ureg0"
        Me.t2_ureg0.Size = New System.Drawing.Size(149, 24)
        Me.t2_ureg0.TabIndex = 151
        '
        'ssd2dat
        '
        Me.ssd2dat.Location = New System.Drawing.Point(8, 481)
        Me.ssd2dat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ssd2dat.Multiline = True
        Me.ssd2dat.Name = "ssd2dat"
        Me.ssd2dat.Size = New System.Drawing.Size(152, 24)
        Me.ssd2dat.TabIndex = 60
        '
        'chkvarname
        '
        Me.chkvarname.Location = New System.Drawing.Point(8, 510)
        Me.chkvarname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkvarname.Multiline = True
        Me.chkvarname.Name = "chkvarname"
        Me.chkvarname.Size = New System.Drawing.Size(152, 24)
        Me.chkvarname.TabIndex = 152
        '
        'aa_macros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1143, 656)
        Me.Controls.Add(Me.chkvarname)
        Me.Controls.Add(Me.t2_ureg0)
        Me.Controls.Add(Me.t2_umean)
        Me.Controls.Add(Me.getdlm)
        Me.Controls.Add(Me.string2dtname)
        Me.Controls.Add(Me.readprojtxtfiles)
        Me.Controls.Add(Me.readtxtfiles)
        Me.Controls.Add(Me.wrtreadtxt)
        Me.Controls.Add(Me.obspfl)
        Me.Controls.Add(Me.d9_missrpt)
        Me.Controls.Add(Me.obsaov)
        Me.Controls.Add(Me.obsreg)
        Me.Controls.Add(Me.obsstat)
        Me.Controls.Add(Me.d8_varstat)
        Me.Controls.Add(Me.dtsrpt)
        Me.Controls.Add(Me.vlchg)
        Me.Controls.Add(Me.ssd2epd)
        Me.Controls.Add(Me.datavchkhtm)
        Me.Controls.Add(Me.datadsthtm)
        Me.Controls.Add(Me.databook)
        Me.Controls.Add(Me.d7_mltid)
        Me.Controls.Add(Me.varchr2num)
        Me.Controls.Add(Me.t_auto)
        Me.Controls.Add(Me.t9_snp)
        Me.Controls.Add(Me.fdr)
        Me.Controls.Add(Me.snpfreq)
        Me.Controls.Add(Me.snplsmean)
        Me.Controls.Add(Me.snpreg)
        Me.Controls.Add(Me.ped2snp)
        Me.Controls.Add(Me.pwreg0)
        Me.Controls.Add(Me.t7_phreg)
        Me.Controls.Add(Me.t8_pwreg)
        Me.Controls.Add(Me.t6_covchk)
        Me.Controls.Add(Me.t5_iacxx)
        Me.Controls.Add(Me.t5_ia)
        Me.Controls.Add(Me.t5_iacx2)
        Me.Controls.Add(Me.t4_mxx1)
        Me.Controls.Add(Me.t4_mxx0)
        Me.Controls.Add(Me.t4_mreg)
        Me.Controls.Add(Me.t4_mcx1)
        Me.Controls.Add(Me.t3_sreg)
        Me.Controls.Add(Me.win_reg)
        Me.Controls.Add(Me.id_win)
        Me.Controls.Add(Me.idt_win)
        Me.Controls.Add(Me.win_stat)
        Me.Controls.Add(Me.menuhtm)
        Me.Controls.Add(Me.d5_mobs2mvar)
        Me.Controls.Add(Me.d6_idwinstat)
        Me.Controls.Add(Me.id_stat)
        Me.Controls.Add(Me.id_reg)
        Me.Controls.Add(Me.repeatd1)
        Me.Controls.Add(Me.d3_dtappend)
        Me.Controls.Add(Me.d3_dtupdate)
        Me.Controls.Add(Me.d4_mvar2mobs)
        Me.Controls.Add(Me.s5_mixpfl)
        Me.Controls.Add(Me.s5_mixrdm)
        Me.Controls.Add(Me.s4_icc)
        Me.Controls.Add(Me.residpred)
        Me.Controls.Add(Me.d1_sltobsvar)
        Me.Controls.Add(Me.g0_rpdiag)
        Me.Controls.Add(Me.g1_gam)
        Me.Controls.Add(Me.g2_km)
        Me.Controls.Add(Me.wrtvformat)
        Me.Controls.Add(Me.pplot)
        Me.Controls.Add(Me._getn)
        Me.Controls.Add(Me.ranks)
        Me.Controls.Add(Me.s9_mvt2)
        Me.Controls.Add(Me.t0_popslt)
        Me.Controls.Add(Me.t1_desp)
        Me.Controls.Add(Me.t2_ureg)
        Me.Controls.Add(Me.s6_km)
        Me.Controls.Add(Me.s9_manova)
        Me.Controls.Add(Me.s9_mahalanobis)
        Me.Controls.Add(Me.s9_mvpfl)
        Me.Controls.Add(Me.wrlabels)
        Me.Controls.Add(Me.getvclabel)
        Me.Controls.Add(Me.getvarlabel)
        Me.Controls.Add(Me.sltobs)
        Me.Controls.Add(Me.mplot)
        Me.Controls.Add(Me.greplay)
        Me.Controls.Add(Me.data2htm)
        Me.Controls.Add(Me.matchcov)
        Me.Controls.Add(Me.varspctl)
        Me.Controls.Add(Me.repeatd)
        Me.Controls.Add(Me.dummyv)
        Me.Controls.Add(Me.classvtxt2dt)
        Me.Controls.Add(Me.mobs2one)
        Me.Controls.Add(Me.mobs2onec)
        Me.Controls.Add(Me.wordcnt)
        Me.Controls.Add(Me.dtsmrge)
        Me.Controls.Add(Me.vtypechg)
        Me.Controls.Add(Me.rcdvar)
        Me.Controls.Add(Me.ssd2dat)
        Me.Controls.Add(Me.vzscore)
        Me.Controls.Add(Me.getnc)
        Me.Controls.Add(Me.cgrpx)
        Me.Controls.Add(Me.unmatchv)
        Me.Controls.Add(Me.matchv)
        Me.Controls.Add(Me.nonmissv)
        Me.Controls.Add(Me.datapath)
        Me.Controls.Add(Me.datadst)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "aa_macros"
        Me.ShowIcon = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
