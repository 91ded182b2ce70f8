' Evaluates one filter keyword against a CodeResolver.FilterContext and leaves the outcome in the
' shared AppState.adx flag. A keyword is recognized when, trimmed and lowercased, it equals one of
' the AppSettings values listed in the outer test, or when it contains AppSettings.ts or
' AppSettings.tt. Each recognized keyword selects one test on a context field. While AppState.aea
' is Nothing, the test's Boolean is written straight to AppState.adx. Otherwise it is passed, with
' the current AppState.adx and AppState.aea, through the three-argument bbh. Unrecognized keywords
' either leave the state alone, go on to the two-argument bbh, or clear both AppState fields.
Partial Public NotInheritable Class FilterEvaluator
    ''' <summary>
    ''' Nothing is returned; the result lives in AppState.adx, and AppState.aea persists between
    ''' calls, so the outcome of a call depends on the keywords evaluated before it. Exact-match
    ''' tests compare keyword.Trim.ToLower with each setting's ToLower. Matching therefore ignores
    ''' case and surrounding whitespace, while the ts, tt and sw containment tests lowercase without
    ''' trimming.
    ''' </summary>
    Private Sub bbh(ByVal input As String, ByVal context As CodeResolver.FilterContext, ByVal keyword As String)
        ' Membership test for every keyword handled below; a keyword matching none of these falls
        ' to the Else part at the end. The operator is Or, not OrElse, so every comparison is
        ' evaluated, and Trim and ToLower are recomputed for each one before the branch is chosen.
        ' The final two InStr terms accept any keyword that merely contains ts or tt, so a keyword
        ' carrying a number after one of those markers is recognized without being listed.
        If keyword.Trim.ToLower = AppSettings.un.ToLower Or keyword.Trim.ToLower = AppSettings.uo.ToLower Or keyword.Trim.ToLower = AppSettings.up.ToLower Or keyword.Trim.ToLower = AppSettings.uq.ToLower Or keyword.Trim.ToLower = AppSettings.ur.ToLower _
            Or keyword.Trim.ToLower = AppSettings.us.ToLower Or keyword.Trim.ToLower = AppSettings.ut.ToLower Or keyword.Trim.ToLower = AppSettings.uu.ToLower Or keyword.Trim.ToLower = AppSettings.uv.ToLower Or keyword.Trim.ToLower = AppSettings.uw.ToLower _
            Or keyword.Trim.ToLower = AppSettings.ux.ToLower Or keyword.Trim.ToLower = AppSettings.uy.ToLower Or keyword.Trim.ToLower = AppSettings.uz.ToLower Or keyword.Trim.ToLower = AppSettings.va.ToLower Or keyword.Trim.ToLower = AppSettings.vb.ToLower _
            Or keyword.Trim.ToLower = AppSettings.vc.ToLower Or keyword.Trim.ToLower = AppSettings.vd.ToLower Or keyword.Trim.ToLower = AppSettings.ve.ToLower Or keyword.Trim.ToLower = AppSettings.vf.ToLower Or keyword.Trim.ToLower = AppSettings.vg.ToLower _
            Or keyword.Trim.ToLower = AppSettings.vh.ToLower Or keyword.Trim.ToLower = AppSettings.yr.ToLower Or keyword.Trim.ToLower = AppSettings.ys.ToLower Or keyword.Trim.ToLower = AppSettings.vi.ToLower Or keyword.Trim.ToLower = AppSettings.vj.ToLower _
            Or keyword.Trim.ToLower = AppSettings.vk.ToLower Or keyword.Trim.ToLower = AppSettings.vl.ToLower Or keyword.Trim.ToLower = AppSettings.vm.ToLower Or keyword.Trim.ToLower = AppSettings.vn.ToLower Or keyword.Trim.ToLower = AppSettings.vp.ToLower _
            Or keyword.Trim.ToLower = AppSettings.vq.ToLower Or keyword.Trim.ToLower = AppSettings.vr.ToLower Or keyword.Trim.ToLower = AppSettings.vs.ToLower Or keyword.Trim.ToLower = AppSettings.vt.ToLower Or keyword.Trim.ToLower = AppSettings.vu.ToLower _
            Or keyword.Trim.ToLower = AppSettings.vv.ToLower Or keyword.Trim.ToLower = AppSettings.vw.ToLower Or keyword.Trim.ToLower = AppSettings.vx.ToLower Or keyword.Trim.ToLower = AppSettings.vy.ToLower Or keyword.Trim.ToLower = AppSettings.vz.ToLower _
            Or keyword.Trim.ToLower = AppSettings.wa.ToLower Or keyword.Trim.ToLower = AppSettings.wb.ToLower Or keyword.Trim.ToLower = AppSettings.wc.ToLower Or keyword.Trim.ToLower = AppSettings.wd.ToLower Or keyword.Trim.ToLower = AppSettings.we.ToLower _
            Or keyword.Trim.ToLower = AppSettings.wf.ToLower Or keyword.Trim.ToLower = AppSettings.wg.ToLower Or keyword.Trim.ToLower = AppSettings.wh.ToLower Or keyword.Trim.ToLower = AppSettings.wi.ToLower Or keyword.Trim.ToLower = AppSettings.wm.ToLower _
            Or keyword.Trim.ToLower = AppSettings.wj.ToLower Or keyword.Trim.ToLower = AppSettings.wk.ToLower Or keyword.Trim.ToLower = AppSettings.wn.ToLower Or keyword.Trim.ToLower = AppSettings.wo.ToLower Or keyword.Trim.ToLower = AppSettings.wp.ToLower _
            Or keyword.Trim.ToLower = AppSettings.wq.ToLower Or keyword.Trim.ToLower = AppSettings.wr.ToLower Or keyword.Trim.ToLower = AppSettings.ws.ToLower Or keyword.Trim.ToLower = AppSettings.wu.ToLower Or keyword.Trim.ToLower = AppSettings.wv.ToLower _
            Or keyword.Trim.ToLower = AppSettings.ww.ToLower Or keyword.Trim.ToLower = AppSettings.wx.ToLower Or keyword.Trim.ToLower = AppSettings.wy.ToLower Or keyword.Trim.ToLower = AppSettings.wz.ToLower Or keyword.Trim.ToLower = AppSettings.xa.ToLower _
            Or keyword.Trim.ToLower = AppSettings.xb.ToLower Or keyword.Trim.ToLower = AppSettings.xc.ToLower Or keyword.Trim.ToLower = AppSettings.xd.ToLower Or keyword.Trim.ToLower = AppSettings.xe.ToLower Or keyword.Trim.ToLower = AppSettings.xf.ToLower _
            Or keyword.Trim.ToLower = AppSettings.xg.ToLower Or keyword.Trim.ToLower = AppSettings.xh.ToLower Or keyword.Trim.ToLower = AppSettings.xi.ToLower Or keyword.Trim.ToLower = AppSettings.xj.ToLower Or keyword.Trim.ToLower = AppSettings.xk.ToLower _
            Or keyword.Trim.ToLower = AppSettings.xl.ToLower Or keyword.Trim.ToLower = AppSettings.xm.ToLower Or keyword.Trim.ToLower = AppSettings.xn.ToLower Or keyword.Trim.ToLower = AppSettings.xo.ToLower Or keyword.Trim.ToLower = AppSettings.xp.ToLower _
            Or keyword.Trim.ToLower = AppSettings.xq.ToLower Or keyword.Trim.ToLower = AppSettings.xr.ToLower Or keyword.Trim.ToLower = AppSettings.xs.ToLower Or keyword.Trim.ToLower = AppSettings.xt.ToLower Or keyword.Trim.ToLower = AppSettings.xu.ToLower _
            Or keyword.Trim.ToLower = AppSettings.xv.ToLower Or keyword.Trim.ToLower = AppSettings.xw.ToLower Or keyword.Trim.ToLower = AppSettings.xx.ToLower Or keyword.Trim.ToLower = AppSettings.xz.ToLower Or keyword.Trim.ToLower = AppSettings.ya.ToLower _
            Or keyword.Trim.ToLower = AppSettings.yb.ToLower Or keyword.Trim.ToLower = AppSettings.yc.ToLower Or keyword.Trim.ToLower = AppSettings.yd.ToLower Or keyword.Trim.ToLower = AppSettings.ye.ToLower Or keyword.Trim.ToLower = AppSettings.yf.ToLower _
            Or keyword.Trim.ToLower = AppSettings.yg.ToLower Or keyword.Trim.ToLower = AppSettings.yh.ToLower Or keyword.Trim.ToLower = AppSettings.yi.ToLower Or keyword.Trim.ToLower = AppSettings.yj.ToLower Or keyword.Trim.ToLower = AppSettings.yk.ToLower _
            Or keyword.Trim.ToLower = AppSettings.yl.ToLower Or keyword.Trim.ToLower = AppSettings.ym.ToLower Or keyword.Trim.ToLower = AppSettings.yn.ToLower Or keyword.Trim.ToLower = AppSettings.yo.ToLower _
            Or InStr(keyword.ToLower(), AppSettings.ts.ToLower()) > 0 Or InStr(keyword.ToLower(), AppSettings.tt.ToLower()) > 0 Then
            ' Within this Sub, un is the only keyword that gives AppState.aea a value, and the
            ' reset in the Else part is the only place here that clears it. It is set before the
            ' check on the next line, so the same call already sees the new value. Neither block
            ' below has a test for un itself, so an un keyword does not assign AppState.adx. The
            ' argument to StringTable.bla is passed exactly as it stands.
            If keyword.Trim.ToLower = AppSettings.un.ToLower Then AppState.aea = StringTable.bla(311897513)
            ' Direct mode: each matching test overwrites AppState.adx with its own Boolean and
            ' discards the previous value. The tests are separate If statements, not ElseIf, so if
            ' two AppSettings values lowercase to the same text, the later line's result is the
            ' one kept.
            If AppState.aea = Nothing Then
                ' Pairs uo/up, uq/ur and uu/uv pass a context field to the two-argument bbh. The
                ' first keyword of each pair passes True and the second passes False, and that
                ' flag is the only difference between the two keywords.
                If keyword.Trim.ToLower = AppSettings.uo.ToLower Then AppState.adx = bbh(context.bak, True)
                If keyword.Trim.ToLower = AppSettings.up.ToLower Then AppState.adx = bbh(context.bak, False)
                ' Same True/False pairing as uo/up, applied to context.bal instead of context.bak.
                If keyword.Trim.ToLower = AppSettings.uq.ToLower Then AppState.adx = bbh(context.bal, True)
                If keyword.Trim.ToLower = AppSettings.ur.ToLower Then AppState.adx = bbh(context.bal, False)
                ' uu/uv appear here ahead of us/ut even though us comes first in the membership
                ' list. Order matters only if two settings share the same lowercase text.
                If keyword.Trim.ToLower = AppSettings.uu.ToLower Then AppState.adx = bbh(context.bam, True)
                If keyword.Trim.ToLower = AppSettings.uv.ToLower Then AppState.adx = bbh(context.bam, False)
                ' IIf(Not x, False, True) yields the same truth value as x, so us gives
                ' bbl(context.azw) and ut gives its negation. IIf returns Object; both of its arms
                ' are constants, so evaluating both arms has no side effects.
                If keyword.Trim.ToLower = AppSettings.us.ToLower Then AppState.adx = IIf(Not bbl(context.azw), False, True)
                If keyword.Trim.ToLower = AppSettings.ut.ToLower Then AppState.adx = IIf(Not bbl(context.azw), True, False)
                ' Same pattern as us/ut, but with bbm: uy is True when bbm(context.azw) holds, and
                ' uz is True when it does not.
                If keyword.Trim.ToLower = AppSettings.uy.ToLower Then AppState.adx = IIf(Not bbm(context.azw), False, True)
                If keyword.Trim.ToLower = AppSettings.uz.ToLower Then AppState.adx = IIf(Not bbm(context.azw), True, False)
                ' va/vb repeat the pattern with bbn on the same context.azw, so us, uy and va are
                ' three independent tests of one field.
                If keyword.Trim.ToLower = AppSettings.va.ToLower Then AppState.adx = IIf(Not bbn(context.azw), False, True)
                If keyword.Trim.ToLower = AppSettings.vb.ToLower Then AppState.adx = IIf(Not bbn(context.azw), True, False)
                ' uw/ux test context.ban. vi/vj further down make identical calls, so either pair
                ' of keywords produces the same AppState.adx for a given context.
                If keyword.Trim.ToLower = AppSettings.uw.ToLower Then AppState.adx = bbh(context.ban, True)
                If keyword.Trim.ToLower = AppSettings.ux.ToLower Then AppState.adx = bbh(context.ban, False)
                ' The comparison context.bah = AppSettings.zm is evaluated first, and bbh receives
                ' that Boolean rather than the field itself. vc/vd do this for zm, and ve/vf do it
                ' for zp.
                If keyword.Trim.ToLower = AppSettings.vc.ToLower Then AppState.adx = bbh(context.bah = AppSettings.zm, True)
                If keyword.Trim.ToLower = AppSettings.vd.ToLower Then AppState.adx = bbh(context.bah = AppSettings.zm, False)
                ' zp is also one of the nine values tested by ys below, so a context that
                ' satisfies ve also satisfies ys.
                If keyword.Trim.ToLower = AppSettings.ve.ToLower Then AppState.adx = bbh(context.bah = AppSettings.zp, True)
                If keyword.Trim.ToLower = AppSettings.vf.ToLower Then AppState.adx = bbh(context.bah = AppSettings.zp, False)
                ' vg/vh test whether context.bah is any one of ten AppSettings values (yx, yz, zc,
                ' yw, zb, yy, zd, yv, za, yu). Or evaluates all ten comparisons. The trailing True
                ' or False again distinguishes the two keywords.
                If keyword.Trim.ToLower = AppSettings.vg.ToLower Then AppState.adx = bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu, True)
                If keyword.Trim.ToLower = AppSettings.vh.ToLower Then AppState.adx = bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu, False)
                ' yr uses the ten values of vg plus seven more (zg, zf, zh, zi, zj, ze, yt), so
                ' any bah that satisfies vg also satisfies yr. yr has no negated partner; it only
                ' ever passes True.
                If keyword.Trim.ToLower = AppSettings.yr.ToLower Then AppState.adx = bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu Or context.bah = AppSettings.zg Or context.bah = AppSettings.zf Or context.bah = AppSettings.zh Or context.bah = AppSettings.zi _
                    Or context.bah = AppSettings.zj Or context.bah = AppSettings.ze Or context.bah = AppSettings.yt, True)
                ' ys checks a separate set of nine values with no overlap with the vg or yr lists.
                ' It includes zm and zp, so a context matching vc or ve also matches ys. It has no
                ' negated partner.
                If keyword.Trim.ToLower = AppSettings.ys.ToLower Then AppState.adx = bbh(context.bah = AppSettings.zk Or context.bah = AppSettings.zn Or context.bah = AppSettings.zm Or context.bah = AppSettings.zp Or context.bah = AppSettings.zl _
                    Or context.bah = AppSettings.zo Or context.bah = AppSettings.zu Or context.bah = AppSettings.zt Or context.bah = AppSettings.zr, True)
                ' vi/vj duplicate the uw/ux calls on context.ban exactly.
                If keyword.Trim.ToLower = AppSettings.vi.ToLower Then AppState.adx = bbh(context.ban, True)
                If keyword.Trim.ToLower = AppSettings.vj.ToLower Then AppState.adx = bbh(context.ban, False)
                ' vk is True when context.bap equals AppState.aas, a value held in shared state
                ' rather than in AppSettings, so the same context can give different results if
                ' AppState.aas changes between calls. vl is its negation.
                If keyword.Trim.ToLower = AppSettings.vk.ToLower Then AppState.adx = IIf(context.bap = AppState.aas, True, False)
                If keyword.Trim.ToLower = AppSettings.vl.ToLower Then AppState.adx = IIf(context.bap = AppState.aas, False, True)
                ' The sense here is inverted compared with most pairs: vm is True when context.bac
                ' differs from AppState.aau, and vn is True when they are equal.
                If keyword.Trim.ToLower = AppSettings.vm.ToLower Then AppState.adx = IIf(context.bac <> AppState.aau, True, False)
                If keyword.Trim.ToLower = AppSettings.vn.ToLower Then AppState.adx = IIf(context.bac <> AppState.aau, False, True)
                ' Pairs vp/vq through wh/wi each compare context.baw with one AppSettings value
                ' (zy, zz, aaa, aab, aac, aad, aae, aaf, aag, aah). The first keyword of a pair is
                ' True on equality, and the second is True on inequality. If those ten values are
                ' distinct, at most one first-keyword can be True for a given baw.
                If keyword.Trim.ToLower = AppSettings.vp.ToLower Then AppState.adx = IIf(context.baw = AppSettings.zy, True, False)
                If keyword.Trim.ToLower = AppSettings.vq.ToLower Then AppState.adx = IIf(context.baw = AppSettings.zy, False, True)
                ' vr/vs work the same way for zz. For example, if baw equals zz, vr gives True, vs
                ' gives False, and vp gives False.
                If keyword.Trim.ToLower = AppSettings.vr.ToLower Then AppState.adx = IIf(context.baw = AppSettings.zz, True, False)
                If keyword.Trim.ToLower = AppSettings.vs.ToLower Then AppState.adx = IIf(context.baw = AppSettings.zz, False, True)
                If keyword.Trim.ToLower = AppSettings.vt.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aaa, True, False)
                If keyword.Trim.ToLower = AppSettings.vu.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aaa, False, True)
                If keyword.Trim.ToLower = AppSettings.vv.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aab, True, False)
                If keyword.Trim.ToLower = AppSettings.vw.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aab, False, True)
                If keyword.Trim.ToLower = AppSettings.vx.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aac, True, False)
                If keyword.Trim.ToLower = AppSettings.vy.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aac, False, True)
                ' vz/wa cover aad; the remaining pairs down to wh/wi continue the same
                ' equal/not-equal scheme for aae through aah.
                If keyword.Trim.ToLower = AppSettings.vz.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aad, True, False)
                If keyword.Trim.ToLower = AppSettings.wa.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aad, False, True)
                If keyword.Trim.ToLower = AppSettings.wb.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aae, True, False)
                If keyword.Trim.ToLower = AppSettings.wc.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aae, False, True)
                If keyword.Trim.ToLower = AppSettings.wd.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aaf, True, False)
                If keyword.Trim.ToLower = AppSettings.we.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aaf, False, True)
                If keyword.Trim.ToLower = AppSettings.wf.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aag, True, False)
                If keyword.Trim.ToLower = AppSettings.wg.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aag, False, True)
                ' wh/wi close the baw group. Every one of these pairs compares with =, so their
                ' results depend on the type of baw and the AppSettings values and on how VB
                ' compares them.
                If keyword.Trim.ToLower = AppSettings.wh.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aah, True, False)
                If keyword.Trim.ToLower = AppSettings.wi.ToLower Then AppState.adx = IIf(context.baw = AppSettings.aah, False, True)
                ' wj is True when context.baq and context.bas differ, and wk is True when they are
                ' equal. Both operands come from the same context, so shared state plays no part.
                If keyword.Trim.ToLower = AppSettings.wj.ToLower Then AppState.adx = IIf(context.baq <> context.bas, True, False)
                If keyword.Trim.ToLower = AppSettings.wk.ToLower Then AppState.adx = IIf(context.baq <> context.bas, False, True)
                ' wm has no negated partner. It is True when context.baj holds any non-whitespace
                ' character and False when it is empty or only whitespace. If baj is Nothing,
                ' calling Trim on it throws NullReferenceException.
                If keyword.Trim.ToLower = AppSettings.wm.ToLower Then AppState.adx = IIf(context.baj.Trim <> String.Empty, True, False)
                ' Pairs wn/wo through yn/yo each test context.bah against a single AppSettings
                ' value. The first keyword means equal, and the second means not equal. They
                ' overlap the grouped tests above: for example, wn is True exactly when bah is yy,
                ' which is one of the vg values.
                If keyword.Trim.ToLower = AppSettings.wn.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yy, True, False)
                If keyword.Trim.ToLower = AppSettings.wo.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yy, False, True)
                If keyword.Trim.ToLower = AppSettings.wp.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zb, True, False)
                If keyword.Trim.ToLower = AppSettings.wq.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zb, False, True)
                ' wr/ws test yz, another member of the vg group, so wr being True implies vg is
                ' True for the same context.
                If keyword.Trim.ToLower = AppSettings.wr.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yz, True, False)
                If keyword.Trim.ToLower = AppSettings.ws.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yz, False, True)
                ' wu/wv test yt, which belongs to the yr group but not to the vg group.
                If keyword.Trim.ToLower = AppSettings.wu.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yt, True, False)
                If keyword.Trim.ToLower = AppSettings.wv.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yt, False, True)
                If keyword.Trim.ToLower = AppSettings.ww.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yu, True, False)
                If keyword.Trim.ToLower = AppSettings.wx.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yu, False, True)
                If keyword.Trim.ToLower = AppSettings.wy.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yv, True, False)
                If keyword.Trim.ToLower = AppSettings.wz.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yv, False, True)
                If keyword.Trim.ToLower = AppSettings.xa.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yw, True, False)
                If keyword.Trim.ToLower = AppSettings.xb.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yw, False, True)
                If keyword.Trim.ToLower = AppSettings.xc.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yx, True, False)
                If keyword.Trim.ToLower = AppSettings.xd.ToLower Then AppState.adx = IIf(context.bah = AppSettings.yx, False, True)
                If keyword.Trim.ToLower = AppSettings.xe.ToLower Then AppState.adx = IIf(context.bah = AppSettings.za, True, False)
                If keyword.Trim.ToLower = AppSettings.xf.ToLower Then AppState.adx = IIf(context.bah = AppSettings.za, False, True)
                If keyword.Trim.ToLower = AppSettings.xg.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zc, True, False)
                If keyword.Trim.ToLower = AppSettings.xh.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zc, False, True)
                If keyword.Trim.ToLower = AppSettings.xi.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zd, True, False)
                If keyword.Trim.ToLower = AppSettings.xj.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zd, False, True)
                ' xk/xl test zf, which is in the yr extension but not in the vg list.
                If keyword.Trim.ToLower = AppSettings.xk.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zf, True, False)
                If keyword.Trim.ToLower = AppSettings.xl.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zf, False, True)
                If keyword.Trim.ToLower = AppSettings.xm.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zj, True, False)
                If keyword.Trim.ToLower = AppSettings.xn.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zj, False, True)
                ' xo/xp test zk, one of the ys values; the zk, zl, zn and zo pairs that follow all
                ' belong to the ys group.
                If keyword.Trim.ToLower = AppSettings.xo.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zk, True, False)
                If keyword.Trim.ToLower = AppSettings.xp.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zk, False, True)
                If keyword.Trim.ToLower = AppSettings.xq.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zl, True, False)
                If keyword.Trim.ToLower = AppSettings.xr.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zl, False, True)
                If keyword.Trim.ToLower = AppSettings.xs.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zn, True, False)
                If keyword.Trim.ToLower = AppSettings.xt.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zn, False, True)
                If keyword.Trim.ToLower = AppSettings.xu.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zo, True, False)
                If keyword.Trim.ToLower = AppSettings.xv.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zo, False, True)
                ' xw/xx test zq, which appears in none of the grouped lists (vg, yr or ys).
                If keyword.Trim.ToLower = AppSettings.xw.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zq, True, False)
                If keyword.Trim.ToLower = AppSettings.xx.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zq, False, True)
                ' xz/ya apply the non-blank test to context.bax. xz is True when bax holds any
                ' non-whitespace character, and ya is True when bax is empty or only whitespace. A
                ' Nothing bax would throw on Trim.
                If keyword.Trim.ToLower = AppSettings.xz.ToLower Then AppState.adx = IIf(context.bax.Trim <> String.Empty, True, False)
                If keyword.Trim.ToLower = AppSettings.ya.ToLower Then AppState.adx = IIf(context.bax.Trim <> String.Empty, False, True)
                ' yb/yc test zs, which, like zq, belongs to no grouped list.
                If keyword.Trim.ToLower = AppSettings.yb.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zs, True, False)
                If keyword.Trim.ToLower = AppSettings.yc.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zs, False, True)
                ' yd/ye test zt, one of the ys values.
                If keyword.Trim.ToLower = AppSettings.yd.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zt, True, False)
                If keyword.Trim.ToLower = AppSettings.ye.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zt, False, True)
                ' yf through yk test zg, zh and zi, each of them in the yr extension.
                If keyword.Trim.ToLower = AppSettings.yf.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zg, True, False)
                If keyword.Trim.ToLower = AppSettings.yg.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zg, False, True)
                If keyword.Trim.ToLower = AppSettings.yh.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zh, True, False)
                If keyword.Trim.ToLower = AppSettings.yi.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zh, False, True)
                If keyword.Trim.ToLower = AppSettings.yj.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zi, True, False)
                If keyword.Trim.ToLower = AppSettings.yk.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zi, False, True)
                ' yl/ym test ze, also in the yr extension. yn/yo below test zu, which is in the ys
                ' group.
                If keyword.Trim.ToLower = AppSettings.yl.ToLower Then AppState.adx = IIf(context.bah = AppSettings.ze, True, False)
                If keyword.Trim.ToLower = AppSettings.ym.ToLower Then AppState.adx = IIf(context.bah = AppSettings.ze, False, True)
                If keyword.Trim.ToLower = AppSettings.yn.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zu, True, False)
                If keyword.Trim.ToLower = AppSettings.yo.ToLower Then AppState.adx = IIf(context.bah = AppSettings.zu, False, True)
                ' Numeric equality keyword: the text between the ts marker and the next tu marker
                ' is parsed as an integer and compared with context.bay. This is a containment
                ' test, not an equality test, so it runs in addition to any exact match above.
                If InStr(keyword.ToLower(), AppSettings.ts.ToLower()) > 0 Then
                    ' InStr is 1-based and returns 0 when the text is absent. Here it cannot
                    ' return 0, because the enclosing If has already found ts.
                    Dim startPos As Integer = InStr(keyword.ToLower(), AppSettings.ts.ToLower())
                    ' The search for tu starts at startPos, so any tu occurring before the ts
                    ' marker is ignored. If no tu follows, endPos is 0.
                    Dim endPos As Integer = InStr(startPos, keyword, AppSettings.tu.ToLower())
                    ' Worked example: if ts is 4 characters long and starts at position 2, and tu
                    ' is found at position 9, the value is Mid(keyword, 6, 3), the characters at
                    ' positions 6 to 8. If endPos is 0, the computed length is negative and Mid
                    ' throws ArgumentException.
                    Dim valueText As String = Mid(keyword, startPos + AppSettings.ts.ToLower.Length, endPos - (startPos + AppSettings.ts.ToLower.Length))
                    ' Convert.ToInt32 throws FormatException for text that is not an integer,
                    ' including empty text when tu directly follows ts. It throws
                    ' OverflowException for values outside the Int32 range. Leading and trailing
                    ' spaces and a leading sign are accepted.
                    If context.bay = Convert.ToInt32(valueText) Then AppState.adx = True Else AppState.adx = False
                End If
                ' tt mirrors ts with the comparison reversed: it is True when context.bay differs
                ' from the parsed number. If the keyword contains both markers, this block runs
                ' after the ts block, and in direct mode its result replaces the ts result.
                If InStr(keyword.ToLower(), AppSettings.tt.ToLower()) > 0 Then
                    Dim startPos As Integer = InStr(keyword.ToLower(), AppSettings.tt.ToLower())
                    ' tu is the closing marker for both numeric keywords, and the search again
                    ' starts where the opening marker begins.
                    Dim endPos As Integer = InStr(startPos, keyword, AppSettings.tu.ToLower())
                    ' The offset uses tt's own length. For example, a 3-character tt found at
                    ' position 1 puts the number's first character at position 4.
                    Dim valueText As String = Mid(keyword, startPos + AppSettings.tt.ToLower.Length, endPos - (startPos + AppSettings.tt.ToLower.Length))
                    ' The same parsing exceptions as the ts case apply. A non-numeric value aborts
                    ' the call before AppState.adx is assigned.
                    If context.bay <> Convert.ToInt32(valueText) Then AppState.adx = True Else AppState.adx = False
                End If
            End If
            ' Folding mode: each test computes the same Boolean as in direct mode, but passes it,
            ' with the current AppState.adx and AppState.aea, to the three-argument bbh, whose
            ' return becomes the new AppState.adx. This is a separate If rather than an Else, so
            ' AppState.aea is read again at this point.
            If AppState.aea <> Nothing Then
                ' The inner bbh(context.bak, True) is the same call direct mode makes for uo; only
                ' the outer wrapping differs. When a keyword is added or changed, keep the two
                ' blocks in step.
                If keyword.Trim.ToLower = AppSettings.uo.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bak, True))
                If keyword.Trim.ToLower = AppSettings.up.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bak, False))
                If keyword.Trim.ToLower = AppSettings.uq.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bal, True))
                If keyword.Trim.ToLower = AppSettings.ur.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bal, False))
                ' The us through uz lines are ordered differently from direct mode. That has no
                ' effect as long as the AppSettings values are distinct, because then at most one
                ' of these lines matches.
                If keyword.Trim.ToLower = AppSettings.us.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbl(context.azw), False, True))
                If keyword.Trim.ToLower = AppSettings.ut.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbl(context.azw), True, False))
                If keyword.Trim.ToLower = AppSettings.va.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbn(context.azw), False, True))
                If keyword.Trim.ToLower = AppSettings.vb.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbn(context.azw), True, False))
                If keyword.Trim.ToLower = AppSettings.uy.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbm(context.azw), False, True))
                If keyword.Trim.ToLower = AppSettings.uz.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(Not bbm(context.azw), True, False))
                ' uu/uv are listed after the azw tests here, but they wrap the same
                ' bbh(context.bam, ...) calls used in direct mode.
                If keyword.Trim.ToLower = AppSettings.uu.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bam, True))
                If keyword.Trim.ToLower = AppSettings.uv.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bam, False))
                ' As in direct mode, uw/ux and vi/vj make identical calls, so both pairs fold the
                ' same value into AppState.adx.
                If keyword.Trim.ToLower = AppSettings.uw.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.ban, True))
                If keyword.Trim.ToLower = AppSettings.ux.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.ban, False))
                ' The grouped bah tests (vc through ys) keep their inner expressions unchanged
                ' from direct mode; only the outer three-argument bbh is added.
                If keyword.Trim.ToLower = AppSettings.vc.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.zm, True))
                If keyword.Trim.ToLower = AppSettings.vd.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.zm, False))
                If keyword.Trim.ToLower = AppSettings.ve.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.zp, True))
                If keyword.Trim.ToLower = AppSettings.vf.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.zp, False))
                If keyword.Trim.ToLower = AppSettings.vg.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu, True))
                If keyword.Trim.ToLower = AppSettings.vh.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu, False))
                If keyword.Trim.ToLower = AppSettings.yr.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.yx Or context.bah = AppSettings.yz Or context.bah = AppSettings.zc Or context.bah = AppSettings.yw Or context.bah = AppSettings.zb _
                    Or context.bah = AppSettings.yy Or context.bah = AppSettings.zd Or context.bah = AppSettings.yv Or context.bah = AppSettings.za Or context.bah = AppSettings.yu Or context.bah = AppSettings.zg Or context.bah = AppSettings.zf Or context.bah = AppSettings.zh Or context.bah = AppSettings.zi _
                    Or context.bah = AppSettings.zj Or context.bah = AppSettings.ze Or context.bah = AppSettings.yt, True))
                If keyword.Trim.ToLower = AppSettings.ys.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.bah = AppSettings.zk Or context.bah = AppSettings.zn Or context.bah = AppSettings.zm Or context.bah = AppSettings.zp Or context.bah = AppSettings.zl _
                    Or context.bah = AppSettings.zo Or context.bah = AppSettings.zu Or context.bah = AppSettings.zt Or context.bah = AppSettings.zr, True))
                If keyword.Trim.ToLower = AppSettings.vi.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.ban, True))
                If keyword.Trim.ToLower = AppSettings.vj.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, bbh(context.ban, False))
                ' vk/vl and vm/vn read AppState.aas and AppState.aau at the moment of the call,
                ' exactly as in direct mode.
                If keyword.Trim.ToLower = AppSettings.vk.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bap = AppState.aas, True, False))
                If keyword.Trim.ToLower = AppSettings.vl.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bap = AppState.aas, False, True))
                If keyword.Trim.ToLower = AppSettings.vm.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bac <> AppState.aau, True, False))
                If keyword.Trim.ToLower = AppSettings.vn.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bac <> AppState.aau, False, True))
                ' The baw pairs keep the same equal/not-equal scheme; each IIf result is passed to
                ' bbh as its third argument.
                If keyword.Trim.ToLower = AppSettings.vp.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.zy, True, False))
                If keyword.Trim.ToLower = AppSettings.vq.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.zy, False, True))
                If keyword.Trim.ToLower = AppSettings.vr.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.zz, True, False))
                If keyword.Trim.ToLower = AppSettings.vs.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.zz, False, True))
                If keyword.Trim.ToLower = AppSettings.vt.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aaa, True, False))
                If keyword.Trim.ToLower = AppSettings.vu.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aaa, False, True))
                If keyword.Trim.ToLower = AppSettings.vv.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aab, True, False))
                If keyword.Trim.ToLower = AppSettings.vw.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aab, False, True))
                If keyword.Trim.ToLower = AppSettings.vx.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aac, True, False))
                If keyword.Trim.ToLower = AppSettings.vy.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aac, False, True))
                If keyword.Trim.ToLower = AppSettings.vz.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aad, True, False))
                If keyword.Trim.ToLower = AppSettings.wa.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aad, False, True))
                If keyword.Trim.ToLower = AppSettings.wb.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aae, True, False))
                If keyword.Trim.ToLower = AppSettings.wc.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aae, False, True))
                If keyword.Trim.ToLower = AppSettings.wd.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aaf, True, False))
                If keyword.Trim.ToLower = AppSettings.we.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aaf, False, True))
                If keyword.Trim.ToLower = AppSettings.wf.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aag, True, False))
                If keyword.Trim.ToLower = AppSettings.wg.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aag, False, True))
                If keyword.Trim.ToLower = AppSettings.wh.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aah, True, False))
                If keyword.Trim.ToLower = AppSettings.wi.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baw = AppSettings.aah, False, True))
                If keyword.Trim.ToLower = AppSettings.wj.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baq <> context.bas, True, False))
                If keyword.Trim.ToLower = AppSettings.wk.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baq <> context.bas, False, True))
                ' As in direct mode, wm has no negated partner.
                If keyword.Trim.ToLower = AppSettings.wm.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.baj.Trim <> String.Empty, True, False))
                ' The single-value bah pairs wn/wo through yn/yo follow, each folding its equal or
                ' not-equal result.
                If keyword.Trim.ToLower = AppSettings.wn.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yy, True, False))
                If keyword.Trim.ToLower = AppSettings.wo.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yy, False, True))
                If keyword.Trim.ToLower = AppSettings.wp.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zb, True, False))
                If keyword.Trim.ToLower = AppSettings.wq.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zb, False, True))
                If keyword.Trim.ToLower = AppSettings.wr.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yz, True, False))
                If keyword.Trim.ToLower = AppSettings.ws.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yz, False, True))
                If keyword.Trim.ToLower = AppSettings.wu.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yt, True, False))
                If keyword.Trim.ToLower = AppSettings.wv.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yt, False, True))
                If keyword.Trim.ToLower = AppSettings.ww.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yu, True, False))
                If keyword.Trim.ToLower = AppSettings.wx.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yu, False, True))
                If keyword.Trim.ToLower = AppSettings.wy.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yv, True, False))
                If keyword.Trim.ToLower = AppSettings.wz.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yv, False, True))
                If keyword.Trim.ToLower = AppSettings.xa.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yw, True, False))
                If keyword.Trim.ToLower = AppSettings.xb.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yw, False, True))
                If keyword.Trim.ToLower = AppSettings.xc.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yx, True, False))
                If keyword.Trim.ToLower = AppSettings.xd.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.yx, False, True))
                If keyword.Trim.ToLower = AppSettings.xe.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.za, True, False))
                If keyword.Trim.ToLower = AppSettings.xf.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.za, False, True))
                If keyword.Trim.ToLower = AppSettings.xg.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zc, True, False))
                If keyword.Trim.ToLower = AppSettings.xh.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zc, False, True))
                If keyword.Trim.ToLower = AppSettings.xi.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zd, True, False))
                If keyword.Trim.ToLower = AppSettings.xj.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zd, False, True))
                If keyword.Trim.ToLower = AppSettings.xk.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zf, True, False))
                If keyword.Trim.ToLower = AppSettings.xl.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zf, False, True))
                If keyword.Trim.ToLower = AppSettings.xm.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zj, True, False))
                If keyword.Trim.ToLower = AppSettings.xn.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zj, False, True))
                If keyword.Trim.ToLower = AppSettings.xo.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zk, True, False))
                If keyword.Trim.ToLower = AppSettings.xp.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zk, False, True))
                If keyword.Trim.ToLower = AppSettings.xq.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zl, True, False))
                If keyword.Trim.ToLower = AppSettings.xr.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zl, False, True))
                If keyword.Trim.ToLower = AppSettings.xs.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zn, True, False))
                If keyword.Trim.ToLower = AppSettings.xt.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zn, False, True))
                If keyword.Trim.ToLower = AppSettings.xu.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zo, True, False))
                If keyword.Trim.ToLower = AppSettings.xv.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zo, False, True))
                If keyword.Trim.ToLower = AppSettings.xw.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zq, True, False))
                If keyword.Trim.ToLower = AppSettings.xx.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zq, False, True))
                ' xz/ya fold the non-blank test on context.bax, with the same Nothing caveat on
                ' Trim.
                If keyword.Trim.ToLower = AppSettings.xz.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bax.Trim <> String.Empty, True, False))
                If keyword.Trim.ToLower = AppSettings.ya.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bax.Trim <> String.Empty, False, True))
                If keyword.Trim.ToLower = AppSettings.yb.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zs, True, False))
                If keyword.Trim.ToLower = AppSettings.yc.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zs, False, True))
                If keyword.Trim.ToLower = AppSettings.yd.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zt, True, False))
                If keyword.Trim.ToLower = AppSettings.ye.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zt, False, True))
                If keyword.Trim.ToLower = AppSettings.yf.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zg, True, False))
                If keyword.Trim.ToLower = AppSettings.yg.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zg, False, True))
                If keyword.Trim.ToLower = AppSettings.yh.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zh, True, False))
                If keyword.Trim.ToLower = AppSettings.yi.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zh, False, True))
                If keyword.Trim.ToLower = AppSettings.yj.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zi, True, False))
                If keyword.Trim.ToLower = AppSettings.yk.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zi, False, True))
                If keyword.Trim.ToLower = AppSettings.yl.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.ze, True, False))
                If keyword.Trim.ToLower = AppSettings.ym.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.ze, False, True))
                If keyword.Trim.ToLower = AppSettings.yn.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zu, True, False))
                If keyword.Trim.ToLower = AppSettings.yo.ToLower Then AppState.adx = bbh(AppState.adx, AppState.aea, IIf(context.bah = AppSettings.zu, False, True))
                ' In folding mode, the numeric comparison result also goes through the
                ' three-argument bbh. Position finding, Mid and Convert.ToInt32 behave, and can
                ' fail, exactly as in direct mode.
                If InStr(keyword.ToLower(), AppSettings.ts.ToLower()) > 0 Then
                    Dim startPos As Integer = InStr(keyword.ToLower(), AppSettings.ts.ToLower())
                    Dim endPos As Integer = InStr(startPos, keyword, AppSettings.tu.ToLower())
                    Dim valueText As String = Mid(keyword, startPos + AppSettings.ts.ToLower.Length, endPos - (startPos + AppSettings.ts.ToLower.Length))
                    ' Both arms call bbh with the same first two arguments; only the final Boolean
                    ' differs, True when bay equals the parsed number.
                    If context.bay = Convert.ToInt32(valueText) Then AppState.adx = bbh(AppState.adx, AppState.aea, True) Else AppState.adx = bbh(AppState.adx, AppState.aea, False)
                End If
                ' If the keyword has both markers, the tt result is folded after the ts result, so
                ' bbh receives the AppState.adx already updated by the ts step.
                If InStr(keyword.ToLower(), AppSettings.tt.ToLower()) > 0 Then
                    Dim startPos As Integer = InStr(keyword.ToLower(), AppSettings.tt.ToLower())
                    Dim endPos As Integer = InStr(startPos, keyword, AppSettings.tu.ToLower())
                    Dim valueText As String = Mid(keyword, startPos + AppSettings.tt.ToLower.Length, endPos - (startPos + AppSettings.tt.ToLower.Length))
                    ' True is passed when bay differs from the parsed number, the reverse of the
                    ' ts case.
                    If context.bay <> Convert.ToInt32(valueText) Then AppState.adx = bbh(AppState.adx, AppState.aea, True) Else AppState.adx = bbh(AppState.adx, AppState.aea, False)
                End If
            End If
        Else
            ' Unrecognized keyword: one containing AppSettings.sw is passed over, leaving
            ' AppState.adx and AppState.aea untouched. This test lowercases the keyword but does
            ' not trim it.
            If InStr(keyword.ToLower(), AppSettings.sw.ToLower()) > 0 Then
            Else
                ' Otherwise, the path depends on earlier calls: only while AppState.adx is True
                ' does evaluation continue into the bbh overload that takes the context and the
                ' keyword.
                If AppState.adx = True Then
                    ' The whole untrimmed keyword and the same context are handed on. This Sub
                    ' makes no further changes to AppState after the call.
                    bbh(context, keyword)
                Else
                    ' An unrecognized keyword that arrives when AppState.adx is not True resets
                    ' both shared fields. Later calls then start in direct mode with AppState.adx
                    ' False until a test assigns it.
                    AppState.adx = False
                    ' Clearing AppState.aea ends folding mode, so the next recognized keyword
                    ' writes its result directly instead of passing it through the three-argument
                    ' bbh.
                    AppState.aea = Nothing
                End If
            End If
        End If
    End Sub
End Class
