' Shows lunar and solar data for a date held in f_date.Text, driven from a row of day boxes, two
' date spinners and an hourly lunar position routine. Entering day box N turns it yellow and
' rebuilds the date as day N+1 of the month already in f_date. It then fetches moon phase, age,
' distance, rise, set and azimuths from moonCalc and refreshes sun rise and set; leaving the box
' turns it white again. DrawMoonAltAz evaluates the Moon's position at each whole hour of one day,
' converts each position to altitude and azimuth, stores the results in _altAzarray and hands that
' array to _drawAltAzGraph, using FNday, FNatn2, FNipart and FNrange as numeric helpers. The
' spinners shift f_date by days or months and reset themselves to zero, so each click acts as a
' relative step.
Imports EvroRio
Imports ObneFen
Namespace astro
Partial Public Class frmMoon
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles selection of a day box. Index is the zero-based box position, used both to find the
    ''' box in _txtLabels and to derive the day of month. Month and year come from whatever
    ''' f_date.Text holds when the box gains focus, so the boxes always refer to the month currently
    ''' shown. Any exception, including an impossible day, lands in the Catch and is reported
    ''' through messaging.UtlErr with this method's name.
    ''' </summary>
    Private Sub txtLabel_GotFocus(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim moonAge As Double
        Dim strDate As String
        Dim dbPhase As Double
        Dim dtDate As DateTime
        Dim inDay As Int16, inMon As Int16, inYear As Int16
        Dim msg As String
        Dim dbDistance As Double
        Dim strRiseUT As String = ""
        Dim strRiseLocal As String
        Dim strSetLocal As String
        Dim strSetUT As String = ""
        Dim sngRiseAz As Single
        Dim sngSetAz As Single
        Dim intMoonMsg As Int16

        strRiseLocal = ""
        strSetLocal = ""
        ' -999 marks an azimuth that CalcMoonData did not supply; the checks further down leave
        ' the azimuth box blank while it is still -999.
        sngRiseAz = -999
        sngSetAz = -999
        msg = ""
        Try
            ' Recorded before validation, so the last visited box is remembered even when the date
            ' check below fails and the method exits.
            gLastDayVisited = Index
            Call fieldValidation.UtlHighlight()
            _txtLabels(Index).BackColor = Color.Yellow
            ' Only the month and year from this validation are kept; the day it returns is
            ' overwritten from Index just after. On failure the message is shown and nothing else
            ' on the form changes, though the box stays yellow.
            If Not fieldValidation.utlValidDate(f_date.Text, dtDate, inDay, inMon, inYear, msg) Then
                Call messaging.AWBMsg(msg, "Date", messaging.msgType.Errors)
                Exit Sub
            End If

            ' Box index to day of month: box 0 gives day 1 and box 30 gives day 31.
            inDay = Index + 1
            ' Builds a fixed dd/MM/yyyy string, e.g. Index 4 with month 3 gives "05/03/" followed
            ' by the four-digit year, so parsing does not depend on the user's regional settings.
            strDate = Format(inDay, "00") & "/" & Format(inMon, "00") & "/" & Format(inYear, "0000")
            ' ParseExact with the invariant culture rejects days the month lacks, such as box 30
            ' ("31/...") in a 30-day month, throwing into the Catch before any moon data changes.
            ' A valid date is written back in the current culture's short format, which
            ' ShowSunRiseSet and the next validation then read.
            f_date.Text = Date.ParseExact(strDate, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture).ToShortDateString

            ' Uses the stored time zone, daylight saving flag, latitude and longitude; after the
            ' call the method displays dbPhase, moonAge, dbDistance, the four time strings, the
            ' two azimuths and intMoonMsg as its results.
            moonCalc.CalcMoonData(inDay, inMon, inYear, My.Settings.TimeZone, _
                                  My.Settings.DayLightSaving, My.Settings.latitude, _
                                  My.Settings.longitude, 0, dbPhase, moonAge, dbDistance, _
                                  strRiseUT, strSetUT, strRiseLocal, strSetLocal, sngRiseAz, sngSetAz, intMoonMsg)

            ' "U" selects the UT strings; any other setting value shows local times.
            If My.Settings.PrefTimeDisplay = "U" Then
                txtRiseTime.Text = strRiseUT
                txtSetTime.Text = strSetUT
            Else
                txtRiseTime.Text = strRiseLocal
                txtSetTime.Text = strSetLocal
            End If

            txtRiseAz.Text = ""
            txtSetAz.Text = ""
            ' Azimuths are shown as three whole digits, e.g. 7.6 becomes "008" and 245.2 becomes
            ' "245".
            If sngRiseAz <> -999 Then txtRiseAz.Text = sngRiseAz.ToString("000")
            If sngSetAz <> -999 Then txtSetAz.Text = sngSetAz.ToString("000")
            txtAge.Text = moonAge.ToString("#0")
            ' Grouped six-digit format: 384400.4 shows as "384,400" with the culture's group
            ' separator, and values under 100,000 keep a leading zero, e.g. 98765 shows as
            ' "098,765".
            TxtDistance.Text = dbDistance.ToString("000,000")

            ' Phase is capped so the box never shows more than 100; the "##0" format then rounds
            ' to a whole number.
            If dbPhase > 100 Then dbPhase = 100
            txtPhase.Text = dbPhase.ToString("##0")

            ' intMoonMsg codes: 0 both events happen, 1 no rise, 2 no set, 3 below the horizon all
            ' day, 4 above it all day. Any other value leaves both message boxes holding the
            ' previous day's text.
            Select Case intMoonMsg
                Case 0
                    txtRiseMsg.Text = ""
                    txtSetMsg.Text = ""
                Case 1
                    txtRiseMsg.Text = "No Moonrise"
                    txtSetMsg.Text = ""
                Case 2
                    txtRiseMsg.Text = ""
                    txtSetMsg.Text = "No Moonset"
                Case 3
                    txtRiseMsg.Text = "Down All day"
                    txtSetMsg.Text = "Down All day"
                Case 4
                    txtRiseMsg.Text = "Up All day"
                    txtSetMsg.Text = "Up All day"
                Case Else
            End Select

            If My.Settings.PrefTimeDisplay = "U" Then
                ' In a WinForms caption a single & marks a mnemonic key, so "&&" is needed to
                ' display one ampersand.
                FrameSun.Text = "Sun Rise && Set UT for " & _txtLabels(Index).Text
                FrameMoon.Text = "Moon Info for " & _txtLabels(Index).Text
            Else
                FrameSun.Text = "Sun Rise && Set Local for " & _txtLabels(Index).Text
                FrameMoon.Text = "Moon Info for " & _txtLabels(Index).Text
            End If

            ' Runs last so it receives f_date.Text already rewritten to the selected day.
            Call ShowSunRiseSet(f_date.Text)
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Each Enter handler forwards its own box number. That number must equal the box's position in
    ''' _txtLabels, since it picks the box to highlight and sets the day as number plus one.
    ''' </summary>
    Private Sub txtLabel_30_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_30.Enter
        Call txtLabel_GotFocus(30, sender, e)
    End Sub
    Private Sub txtLabel_29_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_29.Enter
        Call txtLabel_GotFocus(29, sender, e)
    End Sub

    Private Sub txtLabel_28_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_28.Enter
        Call txtLabel_GotFocus(28, sender, e)
    End Sub

    Private Sub txtLabel_27_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_27.Enter
        Call txtLabel_GotFocus(27, sender, e)
    End Sub

    Private Sub txtLabel_26_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_26.Enter
        Call txtLabel_GotFocus(26, sender, e)
    End Sub

    Private Sub txtLabel_25_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_25.Enter
        Call txtLabel_GotFocus(25, sender, e)
    End Sub

    Private Sub txtLabel_24_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_24.Enter
        Call txtLabel_GotFocus(24, sender, e)
    End Sub

    Private Sub txtLabel_23_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_23.Enter
        Call txtLabel_GotFocus(23, sender, e)
    End Sub

    Private Sub txtLabel_22_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_22.Enter
        Call txtLabel_GotFocus(22, sender, e)
    End Sub

    Private Sub txtLabel_21_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_21.Enter
        Call txtLabel_GotFocus(21, sender, e)
    End Sub

    Private Sub txtLabel_20_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_20.Enter
        Call txtLabel_GotFocus(20, sender, e)
    End Sub

    Private Sub txtLabel_19_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_19.Enter
        Call txtLabel_GotFocus(19, sender, e)
    End Sub

    Private Sub txtLabel_18_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_18.Enter
        Call txtLabel_GotFocus(18, sender, e)
    End Sub

    Private Sub txtLabel_17_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_17.Enter
        Call txtLabel_GotFocus(17, sender, e)
    End Sub

    Private Sub txtLabel_16_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_16.Enter
        Call txtLabel_GotFocus(16, sender, e)
    End Sub

    Private Sub txtLabel_15_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_15.Enter
        Call txtLabel_GotFocus(15, sender, e)
    End Sub

    Private Sub txtLabel_14_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_14.Enter
        Call txtLabel_GotFocus(14, sender, e)
    End Sub

    Private Sub txtLabel_13_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_13.Enter
        Call txtLabel_GotFocus(13, sender, e)
    End Sub

    Private Sub txtLabel_12_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_12.Enter
        Call txtLabel_GotFocus(12, sender, e)
    End Sub

    Private Sub txtLabel_11_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_11.Enter
        Call txtLabel_GotFocus(11, sender, e)
    End Sub

    Private Sub txtLabel_10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_10.Enter
        Call txtLabel_GotFocus(10, sender, e)
    End Sub

    Private Sub txtLabel_9_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_9.Enter
        Call txtLabel_GotFocus(9, sender, e)
    End Sub

    Private Sub txtLabel_8_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_8.Enter
        Call txtLabel_GotFocus(8, sender, e)
    End Sub

    Private Sub txtLabel_7_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_7.Enter
        Call txtLabel_GotFocus(7, sender, e)
    End Sub

    Private Sub txtLabel_6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_6.Enter
        Call txtLabel_GotFocus(6, sender, e)
    End Sub

    Private Sub txtLabel_5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_5.Enter
        Call txtLabel_GotFocus(5, sender, e)
    End Sub

    Private Sub txtLabel_4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_4.Enter
        Call txtLabel_GotFocus(4, sender, e)
    End Sub

    Private Sub txtLabel_3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_3.Enter
        Call txtLabel_GotFocus(3, sender, e)
    End Sub

    Private Sub txtLabel_2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_2.Enter
        Call txtLabel_GotFocus(2, sender, e)
    End Sub

    Private Sub txtLabel_1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_1.Enter
        Call txtLabel_GotFocus(1, sender, e)
    End Sub

    Private Sub txtLabel_0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_0.Enter
        Call txtLabel_GotFocus(0, sender, e)
    End Sub

    ''' <summary>
    ''' Restores the white background of the box being left; an index outside _txtLabels raises
    ''' inside the Try and is reported rather than propagated.
    ''' </summary>
    Private Sub txtLabel_LostFocus(ByVal Index As Integer, ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            _txtLabels(Index).BackColor = Color.White
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Leave handlers mirror the Enter handlers with the same numbering, so a box turned yellow on
    ''' entry is turned white when focus moves on.
    ''' </summary>
    Private Sub txtLabel_30_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_30.Leave
        Call txtLabel_LostFocus(30, sender, e)
    End Sub

    Private Sub txtLabel_29_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_29.Leave
        Call txtLabel_LostFocus(29, sender, e)
    End Sub

    Private Sub txtLabel_28_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_28.Leave
        Call txtLabel_LostFocus(28, sender, e)
    End Sub

    Private Sub txtLabel_27_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_27.Leave
        Call txtLabel_LostFocus(27, sender, e)
    End Sub

    Private Sub txtLabel_26_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_26.Leave
        Call txtLabel_LostFocus(26, sender, e)
    End Sub

    Private Sub txtLabel_25_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_25.Leave
        Call txtLabel_LostFocus(25, sender, e)
    End Sub

    Private Sub txtLabel_24_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_24.Leave
        Call txtLabel_LostFocus(24, sender, e)
    End Sub

    Private Sub txtLabel_23_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_23.Leave
        Call txtLabel_LostFocus(23, sender, e)
    End Sub

    Private Sub txtLabel_22_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_22.Leave
        Call txtLabel_LostFocus(22, sender, e)
    End Sub

    Private Sub txtLabel_21_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_21.Leave
        Call txtLabel_LostFocus(21, sender, e)
    End Sub

    Private Sub txtLabel_20_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_20.Leave
        Call txtLabel_LostFocus(20, sender, e)
    End Sub

    Private Sub txtLabel_19_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_19.Leave
        Call txtLabel_LostFocus(19, sender, e)
    End Sub

    Private Sub txtLabel_18_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_18.Leave
        Call txtLabel_LostFocus(18, sender, e)
    End Sub

    Private Sub txtLabel_17_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_17.Leave
        Call txtLabel_LostFocus(17, sender, e)
    End Sub

    Private Sub txtLabel_16_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_16.Leave
        Call txtLabel_LostFocus(16, sender, e)
    End Sub

    Private Sub txtLabel_15_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_15.Leave
        Call txtLabel_LostFocus(15, sender, e)
    End Sub

    Private Sub txtLabel_14_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_14.Leave
        Call txtLabel_LostFocus(14, sender, e)
    End Sub

    Private Sub txtLabel_13_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_13.Leave
        Call txtLabel_LostFocus(13, sender, e)
    End Sub

    Private Sub txtLabel_12_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_12.Leave
        Call txtLabel_LostFocus(12, sender, e)
    End Sub

    Private Sub txtLabel_11_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_11.Leave
        Call txtLabel_LostFocus(11, sender, e)
    End Sub

    Private Sub txtLabel_10_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_10.Leave
        Call txtLabel_LostFocus(10, sender, e)
    End Sub

    Private Sub txtLabel_9_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_9.Leave
        Call txtLabel_LostFocus(9, sender, e)
    End Sub

    Private Sub txtLabel_8_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_8.Leave
        Call txtLabel_LostFocus(8, sender, e)
    End Sub

    Private Sub txtLabel_7_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_7.Leave
        Call txtLabel_LostFocus(7, sender, e)
    End Sub

    Private Sub txtLabel_6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_6.Leave
        Call txtLabel_LostFocus(6, sender, e)
    End Sub

    Private Sub txtLabel_5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_5.Leave
        Call txtLabel_LostFocus(5, sender, e)
    End Sub

    Private Sub txtLabel_4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_4.Leave
        Call txtLabel_LostFocus(4, sender, e)
    End Sub

    Private Sub txtLabel_3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_3.Leave
        Call txtLabel_LostFocus(3, sender, e)
    End Sub

    Private Sub txtLabel_2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_2.Leave
        Call txtLabel_LostFocus(2, sender, e)
    End Sub

    Private Sub txtLabel_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_1.Leave
        Call txtLabel_LostFocus(1, sender, e)
    End Sub

    Private Sub txtLabel_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel_0.Leave
        Call txtLabel_LostFocus(0, sender, e)
    End Sub

    ''' <summary>
    ''' Fills _altAzarray with 24 rows, one per whole hour from 0 to 23 of the given day, and draws
    ''' them; month and year come from Pdate, the day from pDy. For each hour it computes mean
    ''' elements of the lunar orbit and the Sun's anomaly, then solves the orbit approximately and
    ''' rotates the position into ecliptic coordinates. It adds periodic corrections to longitude,
    ''' latitude and distance, rotates into equatorial right ascension and declination, and asks
    ''' jdCords.RADecToAltaz for altitude and azimuth at the stored site.
    ''' </summary>
    Private Sub DrawMoonAltAz(ByVal Pdate As Date, ByVal pDy As Int16)
        Try
            Dim moonAltAzCalc As New EvroRio.calculatiions
            Dim jdCords As New EvroRio.coordinates
            Dim iCt As Int16 = 0
            Dim strX As String = ""
            Dim pYr As Int16, pMn As Int16, plDay As Int16
            Dim dtChkDate As Date
            Dim dbUT As Double
            Dim dbGST As Double
            Dim dbLST As Double
            Dim dbHour As Double
            Dim pAzimuth0 As Double
            Dim pAltitude0 As Double
            Dim intYr As Double
            Dim intMon As Double
            Dim intDay As Double
            Dim intH As Double
            Dim intI As Integer
            Dim dbTpi As Double
            Dim dbPi As Double
            Dim dbRTA As Double

            Dim dbDTR As Double
            Dim dbRAM As Double
            Dim dbCA As Double
            Dim dbSEMIM As Double
            Dim d As Double

            Dim sDec As Double
            Dim LonSun, di, Obl, LonMoon, MoonOmega, Msun, Mmoon, D0 As Double
            Dim xm, ym, Lamda, phi, xe, ye, ze, ra As Double
            Dim E, e_o, omega, Q, R, msm, mj, F, d1l, phi_J, xg, yg, zg, ecl As Double

            ' A failed check shows the message and exits before the array or chart is touched.
            If Not fieldValidation.utlValidDate(Pdate, dtChkDate, plDay, pMn, pYr, strX) Then
                Call messaging.AWBMsg(strX, "Date", messaging.msgType.Errors)
                Exit Sub
            End If
            ' pDy replaces the day taken from Pdate, so the plot can be for a day other than the
            ' one Pdate names while keeping its month and year.
            plDay = pDy

            ' Atan(1) is pi/4, so this yields pi; dbRAM converts radians to degrees and dbDTR
            ' degrees to radians.
            dbPi = 4 * System.Math.Atan(1)
            dbTpi = 2 * dbPi
            dbRTA = dbTpi

            dbRAM = 180 / dbPi
            dbDTR = dbPi / 180

            ' Site latitude in radians, passed to RADecToAltaz on every hour.
            dbCA = moonAltAzCalc.DegreesToRads(CDbl(My.Settings.latitude))

            'Parse our start date into year month and day
            intYr = pYr
            intMon = pMn
            intDay = plDay
            'LOOP over 24 hours
            'Initialise start hour to zero
            intH = 0
            ' intI is the array row; it starts at 0 and rises with dbHour, so row n always holds
            ' hour n.
            intI = 0

            dbHour = 0

            ' dbHour counts hours 0 to 23 and is passed as the hour to FNday and RADecToAltaz, so
            ' the loop runs 24 times. intI tracks the same count as the array row.
            Do
                'convert into days since 2000 Jan 0.0
                dbHour = dbHour + intH / 60

                ' D0 is fractional days since 2000 Jan 0.0 for hour dbHour. Each mean element below
                ' grows linearly with it and is reduced to [0, 2*pi) by FNrange.
                D0 = FNday(intYr, intMon, intDay, dbHour)

                'i.e. now in  days & decimal hour since 2000 Jan 0.0
                'position of the moon 

                'Longitude of Ascending node
                MoonOmega = FNrange((125.1228 - 0.0529538083 * D0) * dbDTR, dbTpi)

                'the inclination of the moon's orbit to the ecliptic
                di = 5.1454 * dbDTR

                'longitude of the Perigee
                LonMoon = FNrange((318.0634 + 0.1643573223 * D0) * dbDTR, dbTpi)

                'mean distance (semimajor axis) of the lunar ellipse
                dbSEMIM = 60.2666

                'eccentricity of lunar orbit
                E = 0.0549

                'Mean Anomaly Of Orbit
                Mmoon = FNrange((115.3654 + 13.0649929509 * D0) * dbDTR, dbTpi)

                'Eccenctric Anomaly
                omega = 0
                Q = 0

                'mean longitude of the perihelion of the Sun
                LonSun = FNrange((282.9404 + 4.70935E-05 * D0) * dbDTR, dbTpi)

                'shape of this ellipse
                e_o = 1

                Obl = 0.016709 - 0.000000001151 * D0

                'Mean Anomaly of the sun
                Msun = FNrange((356.047 + 0.9856002585 * D0) * dbDTR, dbTpi)

                ' Single-step approximation of the eccentric anomaly, E ≈ M + e·sin M·(1 + e·cos
                ' M), adequate for the small eccentricity 0.0549. For example, M = pi/2 gives
                ' about 1.5708 + 0.0549 = 1.6257 radians.
                omega = Mmoon + E * System.Math.Sin(Mmoon) * (1 + E * System.Math.Cos(Mmoon))
                ' Position in the orbital plane with perigee on the x axis, scaled by the mean
                ' distance dbSEMIM: x = a(cos E − e), y = a·sqrt(1 − e²)·sin E.
                xm = dbSEMIM * (System.Math.Cos(omega) - E)
                ym = dbSEMIM * (System.Math.Sqrt(1 - E * E) * System.Math.Sin(omega))

                ' Q is the angle from perigee in [0, 2pi) and R the distance, both taken from the
                ' in-plane coordinates.
                Q = FNatn2(ym, xm, dbTpi, dbPi)

                R = System.Math.Sqrt(xm * xm + ym * ym)

                ' Rotates the in-plane position into ecliptic rectangular coordinates using the
                ' node longitude MoonOmega, the inclination di and the angle Q + LonMoon measured
                ' from the node.
                xe = R * (System.Math.Cos(MoonOmega) * System.Math.Cos(Q + LonMoon) - System.Math.Sin(MoonOmega) * System.Math.Sin(Q + LonMoon) * System.Math.Cos(di))
                ye = R * (System.Math.Sin(MoonOmega) * System.Math.Cos(Q + LonMoon) + System.Math.Cos(MoonOmega) * System.Math.Sin(Q + LonMoon) * System.Math.Cos(di))
                ze = R * (System.Math.Sin(Q + LonMoon) * System.Math.Sin(di))    'For Ecliptic Latitude

                Lamda = FNatn2(ye, xe, dbTpi, dbPi)
                ' FNatn2 adds 2pi when its first argument is negative and its second positive, so
                ' a southern latitude comes out near 2pi rather than negative. The later sines and
                ' cosines of phi are unchanged by that offset.
                phi = FNatn2(ze, System.Math.Sqrt(xe * xe + ye * ye), dbTpi, dbPi)

                'PERTURBATIONS

                msm = Msun + LonSun    'Mean longitude of the sun
                ' These sums are used only as arguments of the correction terms, so they are not
                ' reduced to a range.
                mj = Mmoon + LonMoon + MoonOmega    'Mean longitude of the Moon

                ' D here is the local d declared above (Visual Basic names ignore case), not D0.
                D = mj - msm    'Mean elongation of the Moon
                F = mj - MoonOmega    'Argument of latitude of the Moon

                ' Longitude corrections are summed in degrees and converted to radians once, when
                ' added to Lamda.
                d1l = -1.274 * System.Math.Sin(Mmoon - 2 * D)
                d1l += 0.658 * System.Math.Sin(2 * D)
                d1l -= 0.186 * System.Math.Sin(Msun)
                d1l -= 0.059 * System.Math.Sin(2 * Mmoon - 2 * D)

                d1l -= 0.057 * System.Math.Sin(Mmoon - 2 * D + Msun)
                d1l += 0.053 * System.Math.Sin(Mmoon + 2 * D)
                d1l += 0.046 * System.Math.Sin(2 * D - Msun)

                d1l += 0.041 * System.Math.Sin(Mmoon - Msun)
                d1l -= 0.035 * System.Math.Sin(D)

                d1l -= 0.031 * System.Math.Sin(Mmoon + Msun)
                d1l -= 0.015 * System.Math.Sin(2 * F - 2 * D)
                d1l += 0.011 * System.Math.Sin(Mmoon - 4 * D)

                Lamda = d1l * dbDTR + Lamda

                ' Latitude corrections, likewise in degrees until they are added to phi.
                phi_J = -0.173 * System.Math.Sin(F - 2 * D)
                phi_J -= 0.055 * System.Math.Sin(Mmoon - F - 2 * D)
                phi_J -= 0.046 * System.Math.Sin(Mmoon + F - 2 * D)
                phi_J += 0.033 * System.Math.Sin(F + 2 * D)
                phi_J += 0.017 * System.Math.Sin(2 * Mmoon + F)

                phi = phi_J * dbDTR + phi

                ' Distance corrections are in the same units as R, which the comment below gives
                ' as Earth equatorial radii.
                R -= 0.58 * System.Math.Cos(Mmoon - 2 * D)
                R -= 0.46 * System.Math.Cos(2 * D)
                'Range in complete units (earth's equatorial radii)


                xg = R * System.Math.Cos(Lamda) * System.Math.Cos(phi)
                ' Rebuilds rectangular ecliptic coordinates from the corrected longitude, latitude
                ' and distance.
                yg = R * System.Math.Sin(Lamda) * System.Math.Cos(phi)
                zg = R * System.Math.Sin(phi)

                ' Obliquity of the ecliptic in radians: 23.4393 degrees at D0 = 0, shrinking
                ' slowly as D0 grows.
                ecl = (23.4393 - 0.0000003563 * D0) * dbDTR

                xe = xg
                ' Rotation about the x axis by ecl converts ecliptic to equatorial coordinates; xe
                ' is unchanged by it.
                ye = yg * System.Math.Cos(ecl) - zg * System.Math.Sin(ecl)
                ze = yg * System.Math.Sin(ecl) + zg * System.Math.Cos(ecl)

                ra = FNatn2(ye, xe, dbTpi, dbPi)
                ' The denominator is never negative, so plain Atan gives a declination within
                ' ±pi/2. The next call receives right ascension in hours (radians × dbRAM / 15, at
                ' 15 degrees per hour) and declination in degrees.
                sDec = System.Math.Atan(ze / System.Math.Sqrt(xe * xe + ye * ye))

                'Convert Ra and Dec into Alt Az
                Call jdCords.RADecToAltaz(My.Settings.DayLightSaving, My.Settings.TimeZone, My.Settings.longitude, dbCA, CLng(intDay), CLng(intMon), CLng(intYr), dbHour, dbUT, dbGST, dbLST, (ra * dbRAM / 15), (sDec * dbRAM), pAltitude0, pAzimuth0)

                'Build chart array 
                _altAzarray.SetValue(intI, intI, 0)
                ' Column 0 holds the row number (the hour), column 1 azimuth and column 2
                ' altitude, all as Single. The array needs at least 24 rows and 3 columns, or
                ' SetValue throws into the Catch.
                _altAzarray.SetValue(CSng(pAzimuth0), intI, 1)
                _altAzarray.SetValue(CSng(pAltitude0), intI, 2)


                iCt = iCt + 1
                intI += 1
                ' dbHour steps 0, 1, … 23; after hour 23 it becomes 24 and the loop stops, giving
                ' exactly 24 rows.
                dbHour += 1
            Loop Until dbHour > 23

            ' The filled array becomes the chart's points before DrawChart runs, and the chart is
            ' drawn with the Sun's local rise and set values from srs.
            _drawAltAzGraph.plotXYPoints = _altAzarray
            _drawAltAzGraph.Title = "Lunar altitude & azimuth starting " & Pdate.ToShortDateString
            _drawAltAzGraph.DrawChart(srs.sunRiseLocal, srs.sunSetLocal, False)
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    ''' <summary>
    ''' Day number counted from 2000 Jan 0.0, with the hour as a fraction. Tracing Y = 2000, M = 1,
    ''' D = 1, H = 0: 367×2000 = 734000; (1+9)\12 = 0, so 7×2000\4 = 3500; 275×1\9 = 30; 734000 −
    ''' 3500 + 30 + 1 − 730530 = 1. Hour 12 adds 0.5.
    ''' </summary>
    Private Function FNday(ByVal Y As Double, ByVal M As Double, ByVal D As Double, ByVal H As Double) As Double
        Try
            ' Visual Basic applies * before \ and \ before +, so the groups are 7×(Y + (M+9)\12)
            ' then \4, and (275×M)\9. Here \ performs integer division, which the formula relies
            ' on.
            FNday = 367 * Y - (7 * (Y + (M + 9) \ 12)) \ 4 + (275 * M) \ 9 + D - 730530 + H / 24
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function


    ''' <summary>
    ''' Four-quadrant arctangent of Y/X in radians, returned in [0, 2pi) for nonzero X. Traces: (1,
    ''' −1) gives −pi/4 + pi = 3pi/4; (−1, 1) gives −pi/4 + 2pi = 7pi/4; (1, 1) stays pi/4.
    ''' </summary>
    Private Function FNatn2(ByVal Y As Double, ByVal X As Double, ByVal tpi As Double, ByVal pi As Double) As Double
        Dim aTan As Double
        Try
            aTan = System.Math.Atan(Y / X)
            ' X < 0 means the angle lies in the second or third quadrant, which Atan alone folds
            ' into the fourth or first.
            If X < 0 Then aTan += pi
            If Y < 0 And X > 0 Then aTan += tpi
            FNatn2 = aTan
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    ''' <summary>
    ''' Integer part truncated toward zero: 2.7 gives 2 and −2.7 gives −2.
    ''' </summary>
    Function FNipart(ByVal X As Double) As Double
        Try
            FNipart = System.Math.Sign(X) * Int(System.Math.Abs(X))
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function

    ''' <summary>
    ''' Reduces an angle X to [0, tpi). X = 7 with tpi ≈ 6.2832: Y ≈ 1.1141, fractional part 0.1141,
    ''' result ≈ 0.7168. X = −1: Y ≈ −0.1592, integer part 0, result −1, then tpi − 1 ≈ 5.2832.
    ''' </summary>
    Function FNrange(ByVal X As Double, ByVal tpi As Double) As Double
        Dim Y As Double
        Try
            Y = X / tpi
            FNrange = tpi * (Y - FNipart(Y))
            ' Truncation toward zero leaves a negative remainder for negative X, so one tpi is
            ' added.
            If FNrange < 0 Then FNrange = tpi + FNrange
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Function
    ''' <summary>
    ''' Shifts f_date by the spinner's value in days, then puts the spinner back to 0 so the next
    ''' click again reads as a relative step.
    ''' </summary>
    Private Sub UpDownDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownDate.ValueChanged
        Dim dDate As Date
        Try
            ' f_date.Text is converted to Date using the current culture; text that does not
            ' convert throws into the Catch and leaves the date unchanged.
            dDate = f_date.Text
            dDate = dDate.AddDays(UpDownDate.Value)
            f_date.Text = dDate.ToShortDateString
            ' Setting Value back to 0 changes it, so this handler runs again, nested; that run
            ' adds 0 days and leaves f_date as it is.
            UpDownDate.Value = 0
            Call ShowSunRiseSet(f_date.Text)
            ' With the auto-redraw preference set to "Y", the calendar is recalculated as though
            ' cmdCals had been clicked.
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then cmdCals_Click(sender, e)
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as UpDownDate_ValueChanged, but the step is in whole months.
    ''' </summary>
    Private Sub UpDownMonth_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownMonth.ValueChanged
        Dim dDate As Date
        Try
            dDate = f_date.Text
            ' AddMonths clamps to the target month's last day, so day 31 plus one month into a
            ' 30-day month lands on day 30.
            dDate = dDate.AddMonths(UpDownMonth.Value)
            f_date.Text = dDate.ToShortDateString
            ' Reset to 0 for the same relative-step reason; the nested run adds zero months.
            UpDownMonth.Value = 0
            Call ShowSunRiseSet(f_date.Text)
            If My.Settings.PrefOptionAutoRedrawDateIncDec = "Y" Then cmdCals_Click(sender, e)
        Catch exAW As Exception
            Call messaging.UtlErr(exAW.Message, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try

    End Sub
End Class
End Namespace
