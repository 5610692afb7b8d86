Public Class igbtcalc

    ''' Arguments:
    ''' fo init sw loss and new sw loss at actual frequecny [MHz]
    ''' ic rms current of switch under 50Hz [A]
    ''' fc PWM frequency [Hz]
    ''' pf power factor
    ''' modr modulation factor
    ''' vcc main DC power supply
    ''' modarm 3: 3level
    ''' rgon,rgoff actual gate resister [ohm]
    ''' ivi,ivd IGBT and FWDi sat. vol. characteristics(5th order) [v]
    ''' eon, eoff sw loss characteristics at standard condition(2th order)
    ''' err FWDi reverse recovery characteristics[mJ, 2nd order]
    ''' ergon, ergoff IC& switch loss additional losses rate coefficient formula
    ''' ergrr, rgon FWDi reverse recovery loss additional losses rate coefficient formula
    ''' vccstd sw loss and FWDi reverse recovery characteristics standard condition [V]
    ''' rgstdon, rgstdoff gate resister standard condition
    ''' Nsamp No of samples
    ''' ipm=true  IPM module else 1200V module

    Public Shared Function Losscalculation(ByRef fo As Double, ByVal ic As Double, ByVal fc As Double, ByVal pf As Double, ByVal modr As Double, ByVal vcc As Double, ByVal modarm As Double, ByVal rgon As Double, ByVal rgoff As Double, ByVal ivi As Double(), ByVal ivd As Double(), ByVal eon As Double(), ByVal eoff As Double(), ByVal err As Double(), ByVal ergon As Double(), ByVal ergoff As Double(), ByVal ergrr As Double(), ByVal vccstd As Double, ByVal rgstdon As Double, ByVal rgstdoff As Double, ByVal nsamp As Integer, ByVal ipm As Boolean) As Double()()


        Dim i, k As Integer
        Dim dteta, teta0, vce As Double
        Dim pi, num, dt, window, mu As Double
        Dim pma, pmr As Double()
        Dim theta As Double()
        Dim th As Object()
        Dim ifphase(), idphase(), ifip() As Double
        Dim ifn(), ifp(), idp(), idn() As Double


        Dim isatk, esw, om1, om2, om3 As Double
        Dim qn(), qp() As Byte
        Dim pn() As Byte

        ' fo is ByRef, so the caller also sees this lower bound of 1e-9 applied to its own
        ' variable.
        If fo < 1.0E-09 Then fo = 1.0E-09

        If ipm = True Then
            'IPM module
            om1 = 1
            om2 = 1
            om3 = 1
        Else
            'normal 1200V module
            om1 = 0
            om2 = 0
            om3 = 0
            'Rg dependency Coefficients for eon,eoff,in the formula:eon=a+bX+cX2 (x=Rg/standard Rg)
            For i = 0 To 2
                ' Gate-resistance factor is a + b*x + c*x^2 with x = Rg/standard Rg, e.g.
                ' coefficients {0.5, 0.4, 0.1} and x = 2 give 0.5 + 0.8 + 0.4 = 1.7. The recovery
                ' factor om3 is driven by rgon, not rgoff.
                om1 = om1 + ergon(i) * (rgon / rgstdon) ^ i
                om2 = om2 + ergoff(i) * (rgoff / rgstdoff) ^ i
                om3 = om3 + ergrr(i) * (rgon / rgstdon) ^ i
            Next
        End If

        ' Layout per sample: 0 switch total (2+4+5), 1 diode total (3+6), 2 switch conduction, 3
        ' diode conduction, 4 turn-on, 5 turn-off, 6 recovery.
        Dim retvec(6)() As Double
        For i = 0 To 6
            retvec(i) = New Double(nsamp - 1) {}
        Next


        pi = Math.PI
        num = pi * 2
        dt = pi / 6
        ' nsamp must be at least 1, since zero makes dteta infinite. Each sample spans dteta and
        ' is split into two halves of width window, so th holds 2*nsamp+1 edges.
        dteta = num / nsamp

        window = dteta / 2

        If pf < 0 Then
            ' teta0 is arccos(|pf|), mirrored to pi - arccos for negative pf, e.g. pf = 0.8 gives
            ' atan(0.75) = 0.6435 rad. |pf| > 1 gives NaN.
            teta0 = pi - Math.Atan(Math.Sqrt((1 / (pf ^ 2)) - 1))
        ElseIf pf = 0 Then
            teta0 = pi / 2
        Else
            teta0 = Math.Atan(Math.Sqrt((1 / (pf ^ 2)) - 1))
        End If

        ReDim theta(nsamp)
        ReDim th(2 * nsamp)

        For i = 0 To nsamp
            theta(i) = i * dteta
        Next

        For i = 0 To 2 * nsamp
            th(i) = i * window
        Next


        ReDim pma(0 To nsamp - 1)
        ReDim pmr(0 To nsamp - 1)

        ReDim qn(0 To nsamp - 1)
        ReDim qp(0 To nsamp - 1)

        ReDim pn(0 To nsamp - 1)


        'Level module

        'Modulation function:from equation(36)
        'shifted 25% of base value so that DC component will be set to zero 

        If modarm = 3 Then
            '3levels
            For i = 0 To (nsamp - 1)
                ' (cos a - cos b)/window is the mean of sin over that half-window. pma covers the
                ' first half of sample i and pmr the second, each later limited to 0.5, so pma+pmr
                ' is the on-fraction of the whole sample.
                pma(i) = 0.25 + 0.25 * modr * (Math.Cos(th(i * 2)) - Math.Cos(th(i * 2 + 1))) / window
                pmr(i) = 0.25 + 0.25 * modr * (Math.Cos(th(i * 2 + 1)) - Math.Cos(th(i * 2 + 2))) / window
            Next
        Else
            '2levels
            For i = 0 To (nsamp - 1)
                ' The period is cut into sixths with +/- pi/6 shifts. Integer i is compared with
                ' fractional bounds, so when nsamp is not a multiple of 6 a boundary falls on the
                ' next integer.
                Select Case i
                    Case Is < nsamp / 6
                        pma(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2) + dt) - Math.Cos(th(i * 2 + 1) + dt)) / window
                        pmr(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2 + 1) + dt) - Math.Cos(th(i * 2 + 2) + dt)) / window
                    Case Is < nsamp / 3
                        pma(i) = 0.5
                        pmr(i) = 0.5
                    Case Is < nsamp / 2
                        pma(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2) - dt) - Math.Cos(th(i * 2 + 1) - dt)) / window
                        pmr(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2 + 1) - dt) - Math.Cos(th(i * 2 + 2) - dt)) / window
                    Case Is < nsamp * 2 / 3
                        pma(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2) + dt) - Math.Cos(th(i * 2 + 1) + dt)) / window + 0.5
                        pmr(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2 + 1) + dt) - Math.Cos(th(i * 2 + 2) + dt)) / window + 0.5
                    Case Is < nsamp * 5 / 6
                        pma(i) = 0
                        pmr(i) = 0
                    Case Else
                        pma(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2) - dt) - Math.Cos(th(i * 2 + 1) - dt)) / window + 0.5
                        pmr(i) = 0.25 * Math.Sqrt(3) * modr * (Math.Cos(th(i * 2 + 1) - dt) - Math.Cos(th(i * 2 + 2) - dt)) / window + 0.5
                End Select

            Next
        End If

        ' A half that saturates at 0 or 0.5 has no switching edge, so its turn-on, turn-off and
        ' recovery flags are cleared.
        For i = 0 To (nsamp - 1)
            'for current calculation
            qn(i) = 1
            pn(i) = 1
            If (pma(i) >= 0.5) Then
                pma(i) = 0.5
                qn(i) = 0
                pn(i) = 0
            End If
            If pma(i) <= 0 Then
                pma(i) = 0
                qn(i) = 0
                pn(i) = 0
            End If

            qp(i) = 1
            If (pmr(i) >= 0.5) Then
                pmr(i) = 0.5
                qp(i) = 0
            End If
            If pmr(i) <= 0 Then
                pmr(i) = 0
                qp(i) = 0
            End If
        Next


        ReDim ifphase(0 To nsamp - 1)
        ReDim ifn(0 To nsamp - 1)
        ReDim idphase(0 To nsamp - 1)
        ReDim ifp(0 To nsamp - 1)
        ReDim idn(0 To nsamp - 1)
        ReDim idp(0 To nsamp - 1)
        ReDim ifip(0 To nsamp - 1)

        For i = 0 To (nsamp - 1)
            If (pma(i) + pmr(i)) <> 0 Then
                ' mu is the on-time centroid within the sample, in 0..1, e.g. pma = pmr = 0.25
                ' gives (0.03125 + 0.21875)/0.5 = 0.5.
                mu = (((pma(i) * pma(i)) / 2) + pmr(i) * (1 - (pmr(i) / 2))) / (pma(i) + pmr(i))
            Else
                mu = 0
            End If

            'sw current calculation
            ifphase(i) = ic * Math.Sin(theta(i) - teta0 + (dteta) * mu) * Math.Sqrt(2)
            ' idphase and ifp are 0/1 flags, not currents. ifp is 1 when the phase current is
            ' negative and the diode carries it.
            idphase(i) = IIf(ifphase(i) > 0, 1, 0)
            ifn(i) = ifphase(i)
            ifp(i) = IIf(ifn(i) < 0, 1, 0)
            ' idn is the current at the turn-on edge (1 - pmr into the step). A negative value
            ' means no switch turn-on loss.
            idn(i) = ic * Math.Sin(theta(i) - teta0 + (dteta) * (1 - pmr(i))) * Math.Sqrt(2)

            If idn(i) < 0 Then
                qp(i) = 0
            End If

            ' idp is the current at the turn-off edge. Negative clears turn-off loss, positive
            ' clears diode recovery.
            idp(i) = ic * Math.Sin(theta(i) - teta0 + (dteta) * pma(i)) * Math.Sqrt(2)

            ifip(i) = idp(i)

            If idp(i) < 0 Then
                qn(i) = 0
            End If
            If ifip(i) > 0 Then
                pn(i) = 0
            End If

        Next


        ' Switching energies scale linearly with the ratio of actual to standard DC voltage.
        vce = vcc / vccstd

        For i = 0 To (nsamp - 1)
            'for loss calculation for level module
            If idphase(i) = 0 Then
                retvec(2)(i) = 0
            Else
                'Sat. vol. calculation under real Tj
                esw = 0
                isatk = ifphase(i)
                ' ivi and ivd must hold at least 7 coefficients; eon, eoff, err and the erg arrays
                ' at least 3.
                For k = 0 To 6
                    esw = esw + ivi(k) * isatk ^ k
                Next
                retvec(2)(i) = esw * isatk * (pma(i) + pmr(i))

            End If

            If ifp(i) = 0 Then
                retvec(3)(i) = 0
            Else
                'Sat. vol. calculation under real Tj 
                esw = 0
                ' Negated so the diode voltage polynomial is evaluated at a positive current.
                isatk = -ifn(i)
                For k = 0 To 6
                    esw = esw + ivd(k) * isatk ^ k
                Next
                retvec(3)(i) = esw * isatk * (pma(i) + pmr(i))

            End If

            If qp(i) = 0 Then
                retvec(4)(i) = 0
            Else
                'esw loss calculation for Tj
                esw = 0
                isatk = idn(i)
                For k = 0 To 2
                    ' The energy polynomial has no constant term: E = e0*i + e1*i^2 + e2*i^3.
                    ' Times fc it becomes power per second.
                    esw = esw + eon(k) * isatk ^ (k + 1)
                Next
                retvec(4)(i) = esw * om1 * vce * fc

            End If

            If qn(i) = 0 Then
                retvec(5)(i) = 0
            Else
                'esw loss calculation for Tj
                esw = 0
                isatk = idp(i)

                For k = 0 To 2
                    esw = esw + eoff(k) * isatk ^ (k + 1)
                Next
                retvec(5)(i) = esw * om2 * vce * fc

            End If

            If pn(i) = 0 Then
                retvec(6)(i) = 0
            Else
                'FWDi esw loss calculation for Tj
                esw = 0
                isatk = -ifip(i)
                For k = 0 To 2
                    esw = esw + err(k) * isatk ^ (k + 1)
                Next
                retvec(6)(i) = esw * om3 * vce * fc

            End If

            retvec(0)(i) = retvec(2)(i) + retvec(4)(i) + retvec(5)(i)
            retvec(1)(i) = retvec(3)(i) + retvec(6)(i)

        Next

        Return retvec


    End Function

    ''' <summary>
    ''' Calulation  switch losses and FWDi losses of DC chopper converter
    ''' </summary>
    ''' <param name="ic"></param>
    ''' <param name="fc"></param>
    ''' <param name="duty"></param>
    ''' <param name="vcc"></param>
    ''' <param name="modarm"></param>
    ''' <param name="rgon"></param>
    ''' <param name="rgoff"></param>
    ''' <param name="ivi"></param>
    ''' <param name="ivd"></param>
    ''' <param name="eon"></param>
    ''' <param name="eoff"></param>
    ''' <param name="err"></param>
    ''' <param name="ergon"></param>
    ''' <param name="ergoff"></param>
    ''' <param name="ergrr"></param>
    ''' <param name="vccstd"></param>
    ''' <param name="rgstdon"></param>
    ''' <param name="rgstdoff"></param>
    ''' <param name="ipm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function dcloss(ByVal ic As Double, ByVal fc As Double, ByVal duty As Double, ByVal vcc As Double, ByVal modarm As Double, ByVal rgon As Double, ByVal rgoff As Double, ByVal ivi As Double(), ByVal ivd As Double(), ByVal eon As Double(), ByVal eoff As Double(), ByVal err As Double(), ByVal ergon As Double(), ByVal ergoff As Double(), ByVal ergrr As Double(), ByVal vccstd As Double, ByVal rgstdon As Double, ByVal rgstdoff As Double, ByVal ipm As Boolean) As Double()

        Dim i As Integer
        Dim uoff, ion, iroff, ir, iron, esw, vce As Double
        Dim om1, om2, om3 As Double

        If ipm = True Then
            'IPM module
            om1 = 1
            om2 = 1
            om3 = 1
        Else
            'normal 1200V module
            om1 = 0
            om2 = 0
            om3 = 0
            'Rg dependency Coefficients for eon,eoff,in the formula:eon=a+bX+cX2 (x=Rg/standard Rg)
            For i = 0 To 2
                om1 = om1 + ergon(i) * (rgon / rgstdon) ^ i
                om2 = om2 + ergoff(i) * (rgoff / rgstdoff) ^ i
                om3 = om3 + ergrr(i) * (rgon / rgstdon) ^ i
            Next
        End If

        ' Indices 0-6 match Losscalculation's layout at current ic; 7-13 repeat it at ic/2.
        Dim lossvec(0 To 13) As Double


        vce = vcc / vccstd

        uoff = 0
        ir = 0
        ion = 0
        iron = 0

        'pwm, second term
        For i = 0 To 6
            ion = ion + ivi(i) * ic ^ i
            ir = ir + ivd(i) * ic ^ i
            uoff = uoff + ivi(i) * (ic / 2) ^ i
            iron = iron + ivd(i) * (ic / 2) ^ i
        Next

        lossvec(2) = ion * ic * duty
        lossvec(3) = ir * ic * (1 - duty)
        lossvec(9) = uoff * (ic / 2) * duty
        lossvec(10) = iron * (ic / 2) * (1 - duty)

        'sw esw charcteristic
        If (duty > 0) And (duty < 1) Then
            'pwm, third term
            ion = 0
            ir = 0
            iroff = 0
            uoff = 0
            iron = 0
            esw = 0
            For i = 0 To 2
                ion = ion + eon(i) * ic ^ (i + 1)
                ir = ir + eoff(i) * ic ^ (i + 1)
                iroff = iroff + err(i) * ic ^ (i + 1)
                uoff = uoff + eon(i) * (ic / 2) ^ (i + 1)
                iron = iron + eoff(i) * (ic / 2) ^ (i + 1)
                esw = esw + err(i) * (ic / 2) ^ (i + 1)

            Next
            lossvec(4) = ion * om1 * vce * fc
            lossvec(5) = ir * om2 * vce * fc
            lossvec(6) = iroff * om3 * vce * fc
            lossvec(11) = uoff * om1 * vce * fc
            lossvec(12) = iron * om2 * vce * fc
            lossvec(13) = esw * om3 * vce * fc
        Else
            lossvec(4) = 0
            lossvec(5) = 0
            lossvec(6) = 0
            lossvec(11) = 0
            lossvec(12) = 0
            lossvec(13) = 0
        End If


        lossvec(0) = lossvec(2) + lossvec(4) + lossvec(5)
        lossvec(1) = lossvec(3) + lossvec(6)
        lossvec(7) = lossvec(9) + lossvec(11) + lossvec(12)
        lossvec(8) = lossvec(10) + lossvec(13)

        Return lossvec

    End Function


End Class
