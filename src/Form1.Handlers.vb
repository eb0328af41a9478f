' Event handlers for a radio calculator form. It covers impedance-matching networks,
' transmission-line impedance and its inverse, a loaded mobile whip, radio horizon, LC resonance
' and reactance, and a sun-time, bearing and map lookup for places read from a MySQL database.
' Most calculate buttons check their boxes with TextBoxIsNumeric, convert the text implicitly to
' Double, compute, and write formatted text to labels. Radio-button handlers store choices in
' shared fields (Dielectric, VelocityFactor, BoardDielectric, c_di, rh_h, rh_d, lblUofM, MapType)
' that later clicks read, so an option must be chosen before a calculation uses it. The country
' and state combo boxes set CountryCode and RegionCode and refill the boxes below them. The city
' handler then uses those codes with station and mystation to show position, sun times, bearing
' and the map.
Imports MySql.Data.MySqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared Leave handler for the network, coax and transmission-line boxes. TextBoxIsNumeric's
    ''' Boolean result is discarded here, so leaving a box only runs that check. The calculate
    ''' buttons check the boxes again before converting them.
    ''' </summary>
    Private Sub txtCoax_id_Leave(sender As Object, e As EventArgs) Handles txtCoax_id.Leave, txtCoax_od.Leave, txtInv_freq.Leave, txtInv_r1.Leave, txtInv_r2.Leave, txtLnet_freq.Leave, txtLnet_r1.Leave, txtPI_freq.Leave, txtPI_r1.Leave, txtPI_r2.Leave, txtRev_freq.Leave, txtRev_r1.Leave, txtRev_r2.Leave, txtSplitCapR2.Leave, txtSplitCap_freq.Leave, txtSplitCap_q.Leave, txtSplitCap_r1.Leave, txtTL_coax_id.Leave, txtTL_coax_od.Leave
        TextBoxIsNumeric(sender)
    End Sub

    ''' <summary>
    ''' Shows a capacitive and an inductive reactance in ohms, and the capacitance in pF and
    ''' inductance in uH that have them at F MHz.
    ''' </summary>
    Private Sub ShowReactances(F As Double, xc As Double, xl As Double, lblXc As Label, lblXl As Label, lblC As Label, lblL As Label)
        ' w is the angular frequency in rad/s, with F given in MHz. 1/(w·Xc) is in farads, scaled
        ' by 1e12 to pF, and Xl/w is in henries, scaled by 1e6 to uH. For example, F 7 gives w
        ' about 43.98e6, so Xc 984.89 ohms is 23.09 pF and Xl 500 ohms is 11.37 uH.
        Dim w As Double = 2 * Math.PI * F * 1000000
        lblXc.Text = xc.ToString("f2") + " ohms"
        lblXl.Text = xl.ToString("f2") + " ohms"
        lblC.Text = (1 / (w * xc) * 1000000000000).ToString("f2") + " pf"
        lblL.Text = (xl / w * 1000000).ToString("f2") + " uh"
    End Sub

    ''' <summary>
    ''' Fills the lblSplit labels from r1, r2, Q and F in MHz. XC1 and XL go through ShowReactances,
    ''' while XC2 is converted to pF here in the same units.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim r1, r2, q, F As Double
        Dim a, xc2 As Double

        ' Enumerable.All stops at the first box that fails, so later boxes are not checked on that
        ' click and nothing is computed.
        If Not {txtSplitCap_r1, txtSplitCapR2, txtSplitCap_q, txtSplitCap_freq}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        ' The implicit String-to-Double conversion follows the current culture's decimal
        ' separator.
        r1 = txtSplitCap_r1.Text
        r2 = txtSplitCapR2.Text
        q = txtSplitCap_q.Text
        F = txtSplitCap_freq.Text

        ' L in series on the r1 side, C1 in series with r2, C2 shunt at their junction. For
        ' example, 50 and 200 ohms, Q 10 and 7 MHz give XL 500, XC1 984.89 and XC2 994.96 ohms.
        a = Math.Sqrt(r1 * (1 + q ^ 2) / r2 - 1)
        ' a is the Q of the r2 side. r1·(1+Q²) must exceed r2, otherwise the root is of a negative
        ' number and XC1, C1, XC2 and C2 show NaN. With 50 and 200 ohms this needs Q above
        ' sqrt(3), about 1.73.
        ShowReactances(F, a * r2, q * r1, lblSplit_xc1, lblSplit_xl, lblSplit_c1, lblSplit_l)
        ' XC2 needs Q greater than a. At Q equal to a the division gives infinity, and below it
        ' the reactance comes out negative.
        xc2 = r1 * (1 + q ^ 2) / (q - a)
        lblSplit_xc2.Text = xc2.ToString("f2") + " ohms"
        ' F is still in MHz here, so 1/(2π·F·XC2) is in uF and the 1e6 factor turns it into pF.
        ' With 7 MHz and 994.96 ohms this gives 22.85 pF.
        lblSplit_c2.Text = (1 / (2 * Math.PI * F * xc2) * 1000000).ToString("f2") + " pf"
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim r1, r2, q As Double

        If Not {txtRev_r1, txtRev_r2, txtRev_freq}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        r1 = txtRev_r1.Text
        r2 = txtRev_r2.Text

        ' r1 above r2: C shunt across r1, L in series to r2.
        q = Math.Sqrt(r1 / r2 - 1)
        ' Q comes from the resistance ratio alone, so no Q box is read, and the frequency text
        ' converts implicitly to the Double parameter. For example, 200 and 50 ohms give Q about
        ' 1.732, XC 115.47 ohms and XL 86.60 ohms. If r1 is below r2, every label shows NaN; if
        ' they are equal, Q is zero and XC infinite.
        ShowReactances(txtRev_freq.Text, r1 / q, q * r2, lblRev_xc1, lblRev_xl, lblRev_c1, lblRev_l)
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Dim r1, r2, q As Double

        If Not {txtLnet_r1, txtLnet_r2, txtLnet_freq}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        r1 = txtLnet_r1.Text
        r2 = txtLnet_r2.Text

        ' r1 below r2: L in series from r1, C shunt across r2.
        q = Math.Sqrt(r2 / r1 - 1)
        ' With 50 and 200 ohms, Q is about 1.732, XC = 200/Q = 115.47 ohms on the r2 side and XL =
        ' Q·50 = 86.60 ohms.
        ShowReactances(txtLnet_freq.Text, r2 / q, q * r1, lblLnet_xc, lblLnet_xl, lblLnet_c1, lblLnet_l)
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Dim r1, r2, q As Double

        If Not {txtInv_r1, txtInv_r2, txtInv_freq}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        r1 = txtInv_r1.Text
        r2 = txtInv_r2.Text

        ' r1 below r2: C in series from r1, L shunt across r2.
        q = Math.Sqrt(r2 / r1 - 1)
        ' Uses the same Q as Button11 with the two reactances swapped, so 50 and 200 ohms give XC
        ' 86.60 and XL 115.47 ohms.
        ShowReactances(txtInv_freq.Text, q * r1, r2 / q, lblInv_xc, lblInv_xl, lblInv_c1, lblInv_l)
    End Sub

    ''' <summary>
    ''' The Tag object converts implicitly to Dielectric's type. Button13 reads whatever value the
    ''' last click stored.
    ''' </summary>
    Private Sub RadioButton31_Click(sender As Object, e As EventArgs) Handles RadioButton31.Click, RadioButton32.Click, RadioButton33.Click, RadioButton34.Click
        ' Each dielectric's Tag holds its dielectric constant.
        Dielectric = CType(sender, RadioButton).Tag
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim od, id As Double
        Dim d, s As Double

        If Not {txtCoax_od, txtCoax_id}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        od = txtCoax_od.Text        'shield inside diameter, inches
        id = txtCoax_id.Text        'centre conductor diameter, inches

        ' d is log10(od/id). If od is not larger than id, d is zero or negative and so is the
        ' impedance.
        d = Math.Log10(od / id)
        ' s is the square root of the dielectric constant; the impedance, delay and cutoff all
        ' scale with it.
        s = Math.Sqrt(Dielectric)

        ' For example, 0.285 and 0.081 in on solid polyethylene give 49.72 ohms.
        lblCoax_zo.Text = (138 / s * d).ToString("f2") + " ohms"
        lblCoax_vf.Text = (1 / s).ToString("f2")
        ' Capacitance is 7.354·er/d pF/ft and inductance 0.1404·d uH/ft, so C falls and L rises as
        ' the diameter ratio grows.
        lblCoax_c.Text = (7.354 * Dielectric / d).ToString("f2") + " pf/ft"
        lblCoax_l.Text = (0.1404 * d).ToString("f4") + " uh/ft"
        lblCoax_td.Text = (1.016 * s).ToString("f2") + " ns/ft"
        ' π(od+id)/2 is the mean circumference in inches. 11.8, the speed of light in inches per
        ' ns, divided by that circumference times s gives GHz.
        lblCoax_fc.Text = (11.8 / (s * Math.PI * (od + id) / 2)).ToString("f2") + " GHz"
    End Sub

    Private Sub RadioButton35_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton35.CheckedChanged
        ' CheckedChanged also fires on uncheck, which is why the visibility line below runs both
        ' ways. First looks only at RadioButtons that are direct children of gb_coax and throws
        ' InvalidOperationException if none is checked. Reusing RadioButton39_Click sets
        ' VelocityFactor from that button's Tag, just as a click would.
        If RadioButton35.Checked Then
            ' Back to coax, with the velocity factor of the dielectric still checked.
            RadioButton39_Click(gb_coax.Controls.OfType(Of RadioButton).First(Function(rb) rb.Checked), e)
        End If
        gb_coax.Visible = RadioButton35.Checked
    End Sub

    Private Sub RadioButton36_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton36.CheckedChanged
        If RadioButton36.Checked Then
            ' Parallel line uses a fixed VF of 0.95, overwriting the value a coax dielectric
            ' stored. Button15 only displays this value.
            VelocityFactor = 0.95
        End If
        gbParallel.Visible = RadioButton36.Checked
    End Sub

    Private Sub RadioButton39_Click(sender As Object, e As EventArgs) Handles RadioButton39.Click, RadioButton40.Click, RadioButton41.Click, RadioButton42.Click, RadioButton43.Click
        ' Each coax dielectric's Tag holds its velocity factor, which Button14 reads.
        VelocityFactor = CType(sender, RadioButton).Tag
    End Sub

    ''' <summary>
    ''' Does nothing unless appEnabled is True.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If appEnabled Then
            Dim v As Double
            Dim d, z, rl As Double
            Dim id, od As Double

            ' The implicit String-to-Double conversions below throw InvalidCastException on empty
            ' or non-numeric text, so each box is checked first.
            If Not {txtTL_coax_id, txtTL_coax_od}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            id = txtTL_coax_id.Text
            od = txtTL_coax_od.Text

            ' v is the dielectric constant 1/VF², so z = 138/sqrt(v) reduces to 138·VF. For VF
            ' 0.66 that is 91.08 ohms, with v 2.30.
            v = 1 / (VelocityFactor * VelocityFactor)
            ' Multiplying the natural log by 0.4343 (log10 of e) gives log10(od/id). 0.285 and
            ' 0.081 in give 0.546, and with VF 0.66 the impedance is about 49.76 ohms.
            d = Math.Log(od / id) * 0.4343
            z = 138 / Math.Sqrt(v)
            rl = d * z

            lblTL_zo.Text = rl.ToString("f2") + " ohms"
            lblTL_vf.Text = VelocityFactor.ToString("f2")
            lblTL_e.Text = v.ToString("f2")
        End If
    End Sub

    Private Sub txtTL_par_dia_Leave(sender As Object, e As EventArgs) Handles txtTL_par_dia.Leave
        TextBoxIsNumeric(txtTL_par_dia)
    End Sub

    Private Sub txtTL_par_space_Leave(sender As Object, e As EventArgs) Handles txtTL_par_space.Leave
        TextBoxIsNumeric(txtTL_par_space)
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If appEnabled Then
            Dim d, s As Double
            Dim z As Double
            If Not {txtTL_par_dia, txtTL_par_space}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            d = txtTL_par_dia.Text
            s = txtTL_par_space.Text
            ' Impedance is 276·log10(2s/d), with s and d in the same unit; VelocityFactor does not
            ' enter it. For example, d 0.1 and s 1 give 2s/d 20 and 359.09 ohms. A ratio below 1
            ' makes the log and the impedance negative.
            z = 2 * s / d
            z = Math.Log(z) * 0.4343
            z = 276 * z
            lblTL_zo.Text = z.ToString("f2") + " ohms"
            ' VF and 1/VF² come from the last line-type selection, 0.95 after RadioButton36.
            lblTL_vf.Text = VelocityFactor.ToString("f2")
            lblTL_e.Text = (1 / (VelocityFactor * VelocityFactor)).ToString("f2")
        End If
    End Sub

    Private Sub RadioButton37_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton37.CheckedChanged
        If RadioButton37.Checked Then
            ' gbShield moves to the same 242,6 position that RadioButton38 gives gbMicro, so
            ' whichever group is visible occupies that area.
            VelocityFactor = 0.8
            gbShield.Top = 6
            gbShield.Left = 242
        End If

        gbShield.Visible = RadioButton37.Checked
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If appEnabled Then
            Dim id, od, sp As Double
            Dim na As Double            ' sp / od
            Dim nb As Double            ' na * na
            Dim d As Double
            Dim z As Double
            Dim t As Double
            If Not {txtTL_sh_id, txtTL_sh_od, txtTL_sh_sp}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            id = txtTL_sh_id.Text
            od = txtTL_sh_od.Text
            sp = txtTL_sh_sp.Text

            ' na is spacing over shield diameter and d is spacing over wire diameter. The
            ' impedance is 276/sqrt(er)·log10(2d(1−na²)/(1+na²)). Abs keeps the log argument
            ' positive when sp exceeds od. If sp equals od, the argument is zero and the result
            ' negative infinity.
            na = sp / od
            nb = na * na
            d = sp / id
            ' Example: id 0.05, od 0.5 and sp 0.2 give na 0.4, d 4 and an argument of 5.79. That
            ' is 210.56 ohms before dividing by sqrt(1.5625) = 1.25, and 168.45 ohms after.
            z = Math.Log(Math.Abs(2 * d * ((1 - nb) / (1 + nb)))) * 0.4343
            ' Fixes the shared VelocityFactor at 0.8 for this line type, replacing whatever
            ' another selection left there. t is the dielectric constant, 1 / VF^2.
            VelocityFactor = 0.8
            t = 1 / (VelocityFactor * VelocityFactor)
            z = 276 * z / Math.Sqrt(t)

            lblTL_zo.Text = z.ToString("f2") + " ohms"
            lblTL_vf.Text = VelocityFactor.ToString("f2")
            lblTL_e.Text = t.ToString("f2")
        End If
    End Sub

    Private Sub RadioButton44_Click(sender As Object, e As EventArgs) Handles RadioButton44.Click
        ' Button17_Click reads BoardDielectric and shows it in lblTL_e.
        BoardDielectric = 4.8
    End Sub

    Private Sub RadioButton45_Click(sender As Object, e As EventArgs) Handles RadioButton45.Click
        ' The alternative board dielectric constant, used the same way as RadioButton44's.
        BoardDielectric = 2.5
    End Sub

    Private Sub txtTL_pc_th_Leave(sender As Object, e As EventArgs) Handles txtTL_pc_th.Leave
        TextBoxIsNumeric(txtTL_pc_th)
    End Sub

    Private Sub txtTL_PC_w_Leave(sender As Object, e As EventArgs) Handles txtTL_PC_w.Leave
        TextBoxIsNumeric(txtTL_PC_w)
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Dim w, t, sps As Double
        Dim Ls, F, k, Rs, Rd As Double


        If Not {txtTL_pc_th, txtTL_PC_w}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        t = txtTL_pc_th.Text        'thickness
        w = txtTL_PC_w.Text         'strip width

        ' t and w enter only as ratios, so any common unit works. For example, w 0.1, t 0.062 and
        ' BoardDielectric 4.8 give 106.7 ohms before the dielectric term, Rd 0.374, and 77.67 ohms
        ' after.
        sps = w * Math.Sqrt(BoardDielectric)
        Ls = t / sps                'line spz
        ' Rs starts as 377·t/(w·sqrt(er)), where 377 is the free-space impedance in ohms.
        Rs = 377 * Ls

        'Dielectric effects
        F = (w / t) ^ -0.836
        k = 1.735 * (BoardDielectric ^ -0.724)
        ' w/t enters with a negative exponent, so a narrower strip gives a larger Rd. Dividing by
        ' 1+Rd then lowers the impedance more.
        Rd = F * k

        Rs /= (1 + Rd)

        lblTL_zo.Text = Rs.ToString("f2") + " ohms"
        ' Shows whatever VelocityFactor the last line-type selection left, 1.0 after
        ' RadioButton38.
        lblTL_vf.Text = VelocityFactor.ToString("f2")
        lblTL_e.Text = BoardDielectric.ToString("f2")

    End Sub

    Private Sub RadioButton38_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton38.CheckedChanged
        If RadioButton38.Checked Then
            VelocityFactor = 1.0
            ' Same position as gbShield in RadioButton37.
            gbMicro.Top = 6
            gbMicro.Left = 242
        End If
        gbMicro.Visible = RadioButton38.Checked
    End Sub

    Private Sub RadioButton52_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton52.CheckedChanged
        ' Shows the custom-diameter label and box while RadioButton52 is checked. The other
        ' diameter buttons set c_di directly.
        Label98.Visible = RadioButton52.Checked
        txtCTL_di.Visible = RadioButton52.Checked
    End Sub

    Private Sub txtCTL_di_Leave(sender As Object, e As EventArgs) Handles txtCTL_di.Leave
        ' c_di changes only when the text is numeric, so a bad entry leaves the previous diameter
        ' in place.
        If TextBoxIsNumeric(txtCTL_di) Then
            c_di = txtCTL_di.Text
        End If
    End Sub

    Private Sub RadioButton46_Click(sender As Object, e As EventArgs) Handles RadioButton46.Click
        ' Fixed conductor diameters in inches, read by Button18 and echoed in lblCTL_di.
        c_di = 0.25
    End Sub

    Private Sub RadioButton47_Click(sender As Object, e As EventArgs) Handles RadioButton47.Click
        c_di = 0.5
    End Sub

    Private Sub RadioButton48_Click(sender As Object, e As EventArgs) Handles RadioButton48.Click
        c_di = 0.75
    End Sub

    Private Sub RadioButton49_Click(sender As Object, e As EventArgs) Handles RadioButton49.Click
        c_di = 0.102
    End Sub

    Private Sub RadioButton50_Click(sender As Object, e As EventArgs) Handles RadioButton50.Click
        c_di = 0.0808
    End Sub

    Private Sub RadioButton51_Click(sender As Object, e As EventArgs) Handles RadioButton51.Click
        c_di = 0.0641
    End Sub

    Private Sub txtCTL_zo_Leave(sender As Object, e As EventArgs) Handles txtCTL_zo.Leave
        TextBoxIsNumeric(txtCTL_zo)
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Dim zo, sp As Double
        If Not TextBoxIsNumeric(txtCTL_zo) Then Exit Sub
        zo = txtCTL_zo.Text
        ' Inverts Button15's 276·log10(2s/d) as s = d·10^(Z/276)/2. For c_di 0.25 and 300 ohms,
        ' 10^1.087 is about 12.22, giving 1.53 in. With d 0.1 and 359.09 ohms it returns 1.00,
        ' matching Button15's example.
        sp = (c_di * 10 ^ (zo / 276)) / 2

        lblCTL_di.Text = c_di.ToString("f4") + " in"
        lblCTL_sp.Text = sp.ToString("f2") + " in"
        lblCTL_zo.Text = zo.ToString("f2") + " ohms"
    End Sub

    Private Sub txt3EL_r1_Leave(sender As Object, e As EventArgs) Handles txt3EL_r1.Leave
        TextBoxIsNumeric(txt3EL_r1)
    End Sub

    Private Sub txt3EL_r2_Leave(sender As Object, e As EventArgs) Handles txt3EL_r2.Leave
        TextBoxIsNumeric(txt3EL_r2)
    End Sub

    Private Sub txt3EL_freq_Leave(sender As Object, e As EventArgs) Handles txt3EL_freq.Leave
        TextBoxIsNumeric(txt3EL_freq)
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If appEnabled Then
            Dim r1, r2, F, q As Double
            Dim xrf, xrd As Double
            Dim a, b, c2, l, w As Double

            If Not {txt3EL_r1, txt3EL_r2, txt3EL_freq, txt3EL_q}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            r1 = txt3EL_r1.Text
            r2 = txt3EL_r2.Text
            F = txt3EL_freq.Text
            ' F becomes Hz here, unlike ShowReactances, which takes MHz and scales internally.
            F = F * 1000000
            q = txt3EL_q.Text

            ' xrf first holds r1/(r2−r1), so the shunt reactance xrd is r2·sqrt(r1/(r2−r1)). r2
            ' must exceed r1; below it the root is NaN.
            xrf = r1 / (r2 - r1)
            xrd = r2 * Math.Sqrt(xrf)

            ' xrf is then reused as XC1 = Q·r1, and XL adds r1·r2/xrd to it. For r1 50, r2 200 and
            ' Q 10, xrd is 115.47, XC1 500 and XL 586.60 ohms.
            xrf = q * r1
            l = xrf + (r1 * r2) / xrd

            ' At 7 MHz those reactances give L 13.34 uH, C1 45.47 pF and C2 196.90 pF.
            w = 2 * Math.PI * F
            b = l / w * 1000000
            a = 1 / (w * xrf) * 1000000000000
            c2 = 1 / (w * xrd) * 1000000000000

            lbl3EL_c1.Text = a.ToString("f2") + " pf"
            lbl3EL_c2.Text = c2.ToString("f2") + " pf"
            lbl3EL_l.Text = b.ToString("f2") + " uh"
            lbl3EL_xc1.Text = xrf.ToString("f2") + " ohms"
            lbl3EL_xc2.Text = xrd.ToString("f2") + " ohms"
            lbl3EL_xl.Text = l.ToString("f2") + " ohms"
        End If
    End Sub

    Private Sub txt3EL_q_Leave(sender As Object, e As EventArgs) Handles txt3EL_q.Leave
        TextBoxIsNumeric(txt3EL_q)
    End Sub

    Private Sub txtMobile_freq_Leave(sender As Object, e As EventArgs) Handles txtMobile_freq.Leave
        TextBoxIsNumeric(txtMobile_freq)
    End Sub

    Private Sub txtMobile_height_Leave(sender As Object, e As EventArgs) Handles txtMobile_height.Leave
        TextBoxIsNumeric(txtMobile_height)
    End Sub

    Private Sub txtMobile_ant_dia_Leave(sender As Object, e As EventArgs) Handles txtMobile_ant_dia.Leave
        TextBoxIsNumeric(txtMobile_ant_dia)
    End Sub

    Private Sub txtMobile_coil_dia_Leave(sender As Object, e As EventArgs) Handles txtMobile_coil_dia.Leave
        TextBoxIsNumeric(txtMobile_coil_dia)
    End Sub

    Private Sub txtMobile_coil_len_Leave(sender As Object, e As EventArgs) Handles txtMobile_coil_len.Leave
        TextBoxIsNumeric(txtMobile_coil_len)
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Dim F As Double
        Dim qw As Double
        Dim L As Double
        Dim d As Double
        Dim ld, nd, ld2, flc, xlc As Double
        Dim di, rd, ml As Double
        Dim turns, xl As Double

        If Not {txtMobile_freq, txtMobile_height, txtMobile_ant_dia, txtMobile_coil_dia, txtMobile_coil_len}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        F = txtMobile_freq.Text
        ' qw is a quarter wavelength in feet, 234/F with F in MHz. It is computed before the
        ' checks below, and both checks exit before any labels change.
        qw = (234 / F)
        L = txtMobile_height.Text
        d = txtMobile_ant_dia.Text
        di = txtMobile_coil_dia.Text
        ld = txtMobile_coil_len.Text
        If F > 55 Then
            MessageBox.Show("This program is for HF antenna with a frequency less than 55 Mhz. Try again", "Frequency Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The test is strict, so a height equal to qw passes. That makes 1−ld2 zero below, giving
        ' an infinite flc and a coil reactance of zero.
        If qw < L Then
            Dim str As String
            str = "The length of the antenna must be less than 1/4 wavelength." & vbCrLf
            str = str & "At " & F.ToString("f2") & " Mhz, 1/4 wavelength = " & qw.ToString("f2") & "feet" & vbCrLf
            str = str & "Please try again"
            MessageBox.Show(str, "Antenna Length Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' With L in feet and d in inches, 24·L/d is twice the length in inches over the diameter.
        ' For 7 MHz, 8 ft and 0.5 in, nd is ln(384) = 5.951 and ld2 is 0.0573, giving flc 29.14
        ' pF.
        nd = Math.Log(24 * L / d)
        ld2 = (F * L / 234) ^ 2
        flc = 17 * L / ((nd - 1) * (1 - ld2))
        ' xl, shown as the resistance label, is 2.73e-5·(F × height in inches)². At 7 MHz and 8 ft
        ' this is 12.33 ohms.
        xl = (2.73 * (10 ^ -5)) * (F * 12 * L) ^ 2
        ' With F in MHz and flc in pF, the 1e6 factor yields ohms: 29.14 pF at 7 MHz is 780.27
        ' ohms. ml = xlc/(2πF) is then in uH, here 17.74.
        xlc = ((1 / (2 * Math.PI * F * flc)) * 1000000)
        ml = xlc / (2 * Math.PI * F)

        ' Turns come from Wheeler's single-layer formula L = r²n²/(9r+10l), solved for n with r =
        ' di/2 and l = ld in inches. A 2 in by 4 in coil for 17.74 uH needs sqrt(17.74·49)/1,
        ' about 29.5 turns.
        rd = di / 2                 'di = coil diameter in inches
        'ld = length of coil in inches
        turns = Math.Sqrt(ml * (9 * rd + 10 * ld)) / rd

        lblMobile_c.Text = flc.ToString("f2") + " pf"
        lblMobile_xc.Text = xlc.ToString("f2") + " ohms"
        lblMobile_l.Text = ml.ToString("f2") + " uh"
        lblMobile_len.Text = ld.ToString("f2") + " in"
        lblMobile_dia.Text = di.ToString("f2") + " in"
        lblMobile_turns.Text = turns.ToString("f1")
        lblMobile_res.Text = xl.ToString("f2") + " ohms"
    End Sub

    Private Sub RadioButton53_Click(sender As Object, e As EventArgs) Handles RadioButton53.Click
        ' rh_d multiplies Button21's distance, and lblUofM is the unit text appended to it.
        rh_d = 1.0
        lblUofM = "Statue Miles"
    End Sub

    Private Sub RadioButton54_Click(sender As Object, e As EventArgs) Handles RadioButton54.Click
        rh_d = 0.8689741
        lblUofM = "Nautical Miles"
    End Sub

    Private Sub RadioButton55_Click(sender As Object, e As EventArgs) Handles RadioButton55.Click
        rh_d = 1.609344 ' in kilometers
        lblUofM = "Kilometers"
    End Sub

    Private Sub RadioButton56_Click(sender As Object, e As EventArgs) Handles RadioButton56.Click
        ' rh_h multiplies the entered height before the square root in Button21.
        rh_h = 1.0      'Meters
    End Sub

    Private Sub RadioButton57_Click(sender As Object, e As EventArgs) Handles RadioButton57.Click
        rh_h = 3.28083        'Meters to Feet
    End Sub

    Private Sub txtRH_h_Leave(sender As Object, e As EventArgs) Handles txtRH_h.Leave
        TextBoxIsNumeric(txtRH_h)
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Dim D As Double
        Dim h As Double

        If Not TextBoxIsNumeric(txtRH_h) Then Exit Sub
        h = txtRH_h.Text * rh_h
        ' D = sqrt(2h)·rh_d. For example, 100 with rh_h 3.28083 becomes 328.08. sqrt(656.17) is
        ' 25.62, and with rh_d 1.609344 the label reads 41.22 Kilometers.
        D = Math.Sqrt(2 * h) * rh_d

        lblRH_d.Text = D.ToString("f2") + " " + lblUofM
    End Sub

    ''' <summary>
    ''' CheckedChanged runs on uncheck as well as check. Each of these five mode handlers clears all
    ''' three boxes and the message either way, so a mode change never leaves old inputs for
    ''' Button22. Each shows only the two inputs its Button22 branch reads.
    ''' </summary>
    Private Sub rbRes_CheckedChanged(sender As Object, e As EventArgs) Handles rbRes.CheckedChanged
        lblTC_f.Visible = Not rbRes.Checked
        txtTC_f.Visible = Not rbRes.Checked
        lblTC_c.Visible = rbRes.Checked
        txtTC_c.Visible = rbRes.Checked
        lblTC_l.Visible = rbRes.Checked
        txtTC_l.Visible = rbRes.Checked

        txtTC_c.Clear()
        txtTC_l.Clear()
        txtTC_f.Clear()

        lblTC_msg.Text = ""

    End Sub

    Private Sub rbInd_CheckedChanged(sender As Object, e As EventArgs) Handles rbInd.CheckedChanged
        lblTC_f.Visible = rbInd.Checked
        txtTC_f.Visible = rbInd.Checked
        lblTC_c.Visible = rbInd.Checked
        txtTC_c.Visible = rbInd.Checked
        lblTC_l.Visible = Not rbInd.Checked
        txtTC_l.Visible = Not rbInd.Checked

        txtTC_c.Clear()
        txtTC_l.Clear()
        txtTC_f.Clear()

        lblTC_msg.Text = ""
    End Sub

    Private Sub rbCap_CheckedChanged(sender As Object, e As EventArgs) Handles rbCap.CheckedChanged
        lblTC_f.Visible = rbCap.Checked
        txtTC_f.Visible = rbCap.Checked
        lblTC_c.Visible = Not rbCap.Checked
        txtTC_c.Visible = Not rbCap.Checked
        lblTC_l.Visible = rbCap.Checked
        txtTC_l.Visible = rbCap.Checked

        txtTC_c.Clear()
        txtTC_l.Clear()
        txtTC_f.Clear()

        lblTC_msg.Text = ""
    End Sub

    Private Sub rbxl_CheckedChanged(sender As Object, e As EventArgs) Handles rbxl.CheckedChanged
        lblTC_f.Visible = rbxl.Checked
        txtTC_f.Visible = rbxl.Checked
        lblTC_c.Visible = Not rbxl.Checked
        txtTC_c.Visible = Not rbxl.Checked
        lblTC_l.Visible = rbxl.Checked
        txtTC_l.Visible = rbxl.Checked

        txtTC_c.Clear()
        txtTC_l.Clear()
        txtTC_f.Clear()

        lblTC_msg.Text = ""

    End Sub

    Private Sub rbxc_CheckedChanged(sender As Object, e As EventArgs) Handles rbxc.CheckedChanged
        lblTC_f.Visible = rbxc.Checked
        txtTC_f.Visible = rbxc.Checked
        lblTC_c.Visible = rbxc.Checked
        txtTC_c.Visible = rbxc.Checked
        lblTC_l.Visible = Not rbxc.Checked
        txtTC_l.Visible = Not rbxc.Checked

        txtTC_c.Clear()
        txtTC_l.Clear()
        txtTC_f.Clear()

        lblTC_msg.Text = ""

    End Sub

    Private Sub txtTC_f_Leave(sender As Object, e As EventArgs) Handles txtTC_f.Leave
        TextBoxIsNumeric(txtTC_f)
    End Sub

    Private Sub txtTC_c_Leave(sender As Object, e As EventArgs) Handles txtTC_c.Leave
        TextBoxIsNumeric(txtTC_c)
    End Sub

    Private Sub txtTC_l_Leave(sender As Object, e As EventArgs) Handles txtTC_l.Leave
        TextBoxIsNumeric(txtTC_l)
    End Sub

    ''' <summary>
    ''' Branches on the checked mode in the order rbRes, rbCap, rbInd, rbxc, rbxl; with none checked
    ''' nothing happens. The first three work in MHz, pF and uH directly, while the last two convert
    ''' to Hz, farads and henries first.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Dim f, c, l, xc, xl As Double
        Dim msg As String = ""
        ' f = frequency in Mhz
        ' c = capacitance in pf
        ' l = inductance in uH


        If rbRes.Checked Then
            If Not {txtTC_c, txtTC_l}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            c = txtTC_c.Text
            l = txtTC_l.Text
            ' uH times pF is 1e-18, so 1/(2π·sqrt(l·c)) comes out in GHz and the ×1000 gives MHz.
            ' For example, 10 uH and 100 pF give 5.032921 MHz. A zero in either box gives
            ' infinity.
            f = 1 / (2 * Math.PI * Math.Sqrt(l * c))
            f = f * 1000

            msg = "The resonant frequency of this circuit is " + f.ToString("f6") + " Mhz" + vbCrLf
            msg = msg + "Given a capacitance of " + c.ToString("f2") + " pf " + "and inductance of " + l.ToString("f2") + " uH"
            lblTC_msg.Text = msg
        ElseIf rbCap.Checked Then
            If Not {txtTC_l, txtTC_f}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            l = txtTC_l.Text
            f = txtTC_f.Text
            ' c = 1e6/(4π²f²l) in pF for f in MHz and l in uH. At 7 MHz, 10 uH needs 51.69 pF.
            c = 4 * Math.PI * Math.PI * (f ^ 2) * l
            c = (1 / c) * 1000000

            msg = "The capacitance required to resonate a circuit at " + f.ToString("f6") + "Mhz with" + vbCrLf
            msg = msg + l.ToString("f2") + " uH of inductance is " + c.ToString("f2") + " pf"
            lblTC_msg.Text = msg
        ElseIf rbInd.Checked Then
            If Not {txtTC_c, txtTC_f}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            c = txtTC_c.Text
            f = txtTC_f.Text
            ' Same formula with the roles of c and l swapped, so 7 MHz with 51.69 pF returns about
            ' 10 uH.
            l = 4 * Math.PI * Math.PI * (f ^ 2) * c
            l = (1 / l) * 1000000

            msg = "The inductance required to resonate a circuit at " + f.ToString("f6") + "Mhz with" + vbCrLf
            msg = msg + c.ToString("f2") + " pf of capacitance is " + l.ToString("f2") + " uH"
            lblTC_msg.Text = msg
        ElseIf rbxc.Checked Then
            If Not {txtTC_c, txtTC_f}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            c = txtTC_c.Text
            ' Converted to SI before the formula. For example, 100 pF at 7 MHz gives 227.36 ohms.
            c = c * 1.0E-12
            f = txtTC_f.Text
            f = f * 1000000
            xc = 1 / (2 * Math.PI * f * c)

            msg = "The capacitive reactance of this circuit is " + xc.ToString("f2") + " ohms"
            lblTC_msg.Text = msg
        ElseIf rbxl.Checked Then
            If Not {txtTC_l, txtTC_f}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
            l = txtTC_l.Text
            ' Converted to SI as well. For example, 10 uH at 7 MHz gives 439.82 ohms.
            l = l * 0.000001
            f = txtTC_f.Text
            f = f * 1000000
            xl = 2 * Math.PI * l * f

            msg = "The inductive reactance of this circuit is " + xl.ToString("f2") + " ohms"
            lblTC_msg.Text = msg
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each label reads the clock separately. The MMM month abbreviation follows the current
        ' culture.
        lblDate.Text = Date.UtcNow.ToString("dd-MMM-yyyy")
        lblTime.Text = Date.UtcNow.ToString("HH:mm:ss") + " UTC"
    End Sub

    Private Sub ToolStripStatusLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel4.Click
        Process.Start("http://www.hamstation.example")
    End Sub

    Private Sub txtSun_Latitude_Leave(sender As Object, e As EventArgs) Handles txtSun_Latitude.Leave
        TextBoxIsNumeric(txtSun_Latitude)
    End Sub

    Private Sub txtSun_Longitude_Leave(sender As Object, e As EventArgs) Handles txtSun_Longitude.Leave
        TextBoxIsNumeric(txtSun_Longitude)
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Dim dtSunrise, dtSolarNoon, dtSunset As Date
        Dim lat, lon As Double

        If Not {txtSun_Latitude, txtSun_Longitude}.All(AddressOf TextBoxIsNumeric) Then Exit Sub
        lat = txtSun_Latitude.Text
        lon = txtSun_Longitude.Text
        ' Sun times are computed before anything is saved, and the labels mark them as UTC.
        Call DoSun(lat, lon, dtSunrise, dtSolarNoon, dtSunset)

        lblSunrise.Text = dtSunrise.ToString("MM/dd/yyyy HH:mm") + " UTC"
        lblSolarNoon.Text = dtSolarNoon.ToString("MM/dd/yyyy HH:mm") + " UTC"
        lblSunSet.Text = dtSunset.ToString("MM/dd/yyyy HH:mm") + " UTC"

        ' SaveSetting writes to the current user's Visual Basic program-settings area in the
        ' registry, storing current-culture number strings. mystation, set below, is the origin
        ' for the bearing and distance in cboMiscCity_SelectedIndexChanged.
        SaveSetting("AntCalc", "Settings", "Latitude", lat.ToString)
        SaveSetting("AntCalc", "Settings", "Longitude", lon.ToString)

        ' Update home station location
        mystation.Lat = lat
        mystation.Long = lon

    End Sub

    Private Sub DoSun(lat As Double, lon As Double, ByRef dtSunrise As Date, ByRef dtSolarNoon As Date, ByRef dtSunset As Date)
        Dim sun As New SunriseAndSunset

        ' Date.Today is local midnight, so dt is one second past midnight of the local date. The
        ' three results come back through the ByRef parameters.
        Dim dt As Date = Date.Today.AddSeconds(1)

        sun.CalculateSolarTimes(lat, lon, dt, dtSunrise, dtSolarNoon, dtSunset)

    End Sub

    Private Sub cboMiscCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiscCountry.SelectedIndexChanged
        Dim selected As String
        Dim mySQLcmd As String
        Dim mytable As DataTable

        selected = cboMiscCountry.SelectedItem

        Me.Cursor = Cursors.WaitCursor
        cboMiscState.Items.Clear()
        cboMiscState.Text = ""
        cboMiscCity.Items.Clear()
        cboMiscCity.Text = ""
        ' DoEvents lets the cleared boxes and the wait cursor repaint before the queries run.
        Application.DoEvents()

        ' Reset so a city picked without any state selection is looked up by country alone.
        RegionCode = ""
        mySQLcmd = "select region from iso3166 where `name`='" & MySqlHelper.EscapeString(selected) & "'"
        mytable = ExecuteMysqlQuery(mySQLcmd)
        ' The region column of the matching iso3166 row becomes CountryCode. If no row matches,
        ' Rows(0) throws and the remaining steps do not run.
        CountryCode = mytable.Rows(0)("region")


        ' US subdivisions come from iso3166_2 and others from fips_104; both supply a name column.
        If CountryCode = "US" Then
            mySQLcmd = "select name from iso3166_2 where `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
        Else
            mySQLcmd = "select name from fips_104 where `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
        End If
        mytable = ExecuteMysqlQuery(mySQLcmd)

        If mytable.Rows.Count > 0 Then
            cboMiscState.Enabled = True
            For Each row As DataRow In mytable.Rows
                cboMiscState.Items.Add(row.Item("name"))
            Next
        Else
            ' With no subdivisions, the state box is disabled and the city box is filled from
            ' locations for the whole country.
            cboMiscState.Enabled = False
            mySQLcmd = "select city from locations where `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
            mytable = ExecuteMysqlQuery(mySQLcmd)

            If mytable.Rows.Count > 0 Then
                For Each row As DataRow In mytable.Rows
                    cboMiscCity.Items.Add(row.Item("city"))
                Next
            End If
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cboMiscState_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiscState.SelectedIndexChanged

        Dim selected As String
        Dim mySQLcmd As String
        Dim mytable As DataTable

        ' Escaped once here, so the queries below concatenate it without escaping again.
        selected = MySqlHelper.EscapeString(cboMiscState.SelectedItem.ToString)
        cboMiscCity.Items.Clear()
        cboMiscCity.Text = ""
        Label139.Visible = True
        cboMiscCity.Visible = True
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' first get region code from selected state
        If CountryCode = "US" Then
            mySQLcmd = "select region from iso3166_2 where `name`='" & selected & "' and `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
        Else
            mySQLcmd = "select region from fips_104 where `name`='" & selected & "' and `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
        End If
        mytable = ExecuteMysqlQuery(mySQLcmd)
        ' RegionCode is stored already escaped, and this query and the city handler insert it
        ' directly. Rows(0) throws if the state has no row.
        RegionCode = MySqlHelper.EscapeString(mytable.Rows(0)("region").ToString)

        mySQLcmd = "select city from locations where `country`='" & MySqlHelper.EscapeString(CountryCode) & "' and `region`='" & RegionCode & "'"
        mytable = ExecuteMysqlQuery(mySQLcmd)

        If mytable.Rows.Count > 0 Then
            For Each row As DataRow In mytable.Rows
                cboMiscCity.Items.Add(row.Item("city"))
            Next
        Else
            ' If the region has no cities, fall back to every city in the country instead of an
            ' empty list, and look the chosen city up by country alone.
            RegionCode = ""
            mySQLcmd = "select city from locations where `country`='" & MySqlHelper.EscapeString(CountryCode) & "'"
            mytable = ExecuteMysqlQuery(mySQLcmd)
            For Each row As DataRow In mytable.Rows
                cboMiscCity.Items.Add(row.Item("city"))
            Next
        End If

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboMiscCity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMiscCity.SelectedIndexChanged
        Dim lat As Double
        Dim lon As Double
        Dim urlstr As String
        Dim selected As String
        Dim mySQLcmd As String
        Dim mytable As DataTable
        Dim utc_noon As DateTime
        Dim utc_sunrise As DateTime
        Dim utc_sunset As DateTime
        Dim sunrise, noon, sunset As String
        Dim txt As String

        selected = MySqlHelper.EscapeString(cboMiscCity.SelectedItem.ToString)

        ' A non-empty RegionCode narrows the match to that region. It is empty when the country
        ' had no states or the region had no cities.
        If RegionCode <> "" Then
            mySQLcmd = "select * from locations where `country`='" & MySqlHelper.EscapeString(CountryCode) & "' and `region`='" & RegionCode & "' and `city`='" & selected & "'"
        Else
            mySQLcmd = "select * from locations where `country`='" & MySqlHelper.EscapeString(CountryCode) & "' and `city`='" & selected & "'"
        End If
        mytable = ExecuteMysqlQuery(mySQLcmd)

        ' Only the first matching row is used; with no match, every label and the map stay
        ' unchanged.
        If mytable.Rows.Count > 0 Then
            Dim s_lat As String
            Dim s_lon As String
            lat = mytable.Rows(0)("latitude")
            lon = mytable.Rows(0)("longitude")
            s_lat = RealtoDMS(lat)
            s_lon = RealtoDMS(lon)

            ' Latitude exactly 0 is marked S and longitude 0 is marked E, because the two tests
            ' differ.
            If lat > 0.0 Then s_lat = "N" + s_lat Else s_lat = "S" + s_lat
            If lon >= 0.0 Then s_lon = "E" + s_lon Else s_lon = "W" + s_lon

            ' station must be set before the locator, bearing and map URL are built; the map
            ' handlers also read it.
            station.Lat = lat
            station.Long = lon
            Dim s_loc As String = LatLongToLocator(station)

            txt = mytable.Rows(0)("accentcity").ToString & ", "
            txt = txt + cboMiscState.Text + vbCrLf
            txt = txt + cboMiscCountry.Text
            lblSunCity.Text = txt

            txt = " Latitude: " + lat.ToString("f6") & "  " & s_lat + vbCrLf
            txt = txt + "Longitude: " + lon.ToString("f6") & "  " & s_lon
            lblSunGeo.Text = txt

            Call DoSun(lat, lon, utc_sunrise, utc_noon, utc_sunset)

            sunrise = utc_sunrise.ToString("MM/dd/yyyy HH:mm") + " UTC"
            noon = utc_noon.ToString("MM/dd/yyyy HH:mm") + " UTC"
            sunset = utc_sunset.ToString("MM/dd/yyyy HH:mm") & " UTC"

            txt = "   Sunrise: " + sunrise + vbCrLf
            txt = txt + "Solar Noon: " + noon + vbCrLf
            txt = txt + "    Sunset: " + sunset
            lblSunSunrise.Text = txt

            ' Assigning the Double results to Integer rounds to the nearest whole number, with
            ' ties to even. 0.6213712 is the kilometre-to-statute-mile factor.
            Dim bearing, dist, backbearing As Integer

            bearing = Azimuth(mystation, station)
            dist = Distance(mystation, station) * 0.6213712 ' to Statue miles
            backbearing = Azimuth(station, mystation)

            txt = "Bearing to: " & CStr(bearing)
            txt = txt + "    "
            txt = txt + "Bearing from: " & CStr(backbearing) + vbCrLf + "Distance: " & dist & " sm"
            txt = txt + "     Locator: " + s_loc
            lblSunDistance.Text = txt

            ' googlemap is a template whose placeholders latitude, longitude, _zm and _map are
            ' replaced in that order. InvariantCulture keeps a dot as the decimal separator in any
            ' locale, and the scroll bar value is the zoom. VScrollBar1_Scroll and
            ' RadioButton58_Click build the same string, so all three must change together.
            urlstr = googlemap.Replace("latitude", station.Lat.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("longitude", station.Long.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("_zm", VScrollBar1.Value.ToString).Replace("_map", Maps(MapType))
            WebBrowser1.Url = New Uri(urlstr)
        End If

    End Sub

    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll
        Dim urlstr As String
        ' Rebuilds the map around the last station shown, using the new zoom.
        urlstr = googlemap.Replace("latitude", station.Lat.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("longitude", station.Long.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("_zm", VScrollBar1.Value.ToString).Replace("_map", Maps(MapType))
        WebBrowser1.Url = New Uri(urlstr)
    End Sub

    Private Sub RadioButton58_Click(sender As Object, e As EventArgs) Handles RadioButton58.Click, RadioButton59.Click, RadioButton60.Click, RadioButton61.Click
        ' The Tag is the key passed to Maps. The map reloads at once with the current station and
        ' zoom.
        MapType = CType(sender, RadioButton).Tag

        Dim urlstr As String = googlemap.Replace("latitude", station.Lat.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("longitude", station.Long.ToString(Globalization.CultureInfo.InvariantCulture)).Replace("_zm", VScrollBar1.Value.ToString).Replace("_map", Maps(MapType))
        WebBrowser1.Url = New Uri(urlstr)
    End Sub

    Private Sub Label52_Click(sender As Object, e As EventArgs) Handles Label52.Click

    End Sub

    Private Sub Label93_Click(sender As Object, e As EventArgs) Handles Label93.Click

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing components throws. components is
        ' released only when disposing is True.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
