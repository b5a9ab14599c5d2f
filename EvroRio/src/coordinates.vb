Imports System.Math

''' <summary>
''' Converts a star's right ascension and declination into altitude and azimuth for an observer, and
''' estimates rise and set times in local clock hours.
''' </summary>
Public Class Coordinates
   '
   'convert Right Ascension,Declination to Altitude,Azimuth,Time
   Public Sub RADecToAltaz(ByVal p_ds As Integer, ByVal p_tz As Integer, _
                           ByVal p_gl As Double, ByVal p_gp As Double, ByVal p_dy As Long, _
                           ByVal p_mn As Long, ByVal p_yr As Long, ByVal p_tm As Double, _
                           ByRef p_ut As Double, ByRef p_gst As Double, ByRef p_lst As Double, _
                           ByVal p_ra As Double, ByVal p_dec As Double, ByRef p_alt As Double, _
                           ByRef p_az As Double)
      '
      'convert time as shown on the clock (Local civil time) to Greenwich sideral time (GST Hours)
      '
      Dim l_cal As calendar
      Dim l_math As New calculatiions
      l_cal = New calendar
      ' This runs first because hrang below reads p_gst.
      l_cal.lct_to_lst(p_ds, p_tz, p_gl, p_dy, p_mn, p_yr, p_tm, _
                       p_ut, p_gst, p_lst)
      'convert Right acension (HH:MM:SS) to Hour Angle (HH:MM:SS)
      Dim l_hr As Long, l_min As Long
      Dim l_sec As Double
      Dim l_ha As Double
      ' l_ha comes back in hours in the range 0 to 24. hrang adds p_gl / 15, so p_gl is a
      ' longitude in degrees.
      Call hrang(p_ra, p_gst, p_gl, l_ha)
      Call calculatiions.decimalToHMS(l_ha, l_hr, l_min, l_sec)
      Call calculatiions.decimalToHMS(p_dec, l_hr, l_min, l_sec)
      '
      'convert equatorial to horizon coordinates
      '
      Dim l_dec As Double, l_ha1 As Double
      Dim l_altr As Double, l_azir As Double ' for calculation in radians
      l_dec = l_math.DegreesToRads(p_dec)
      ' Hours times 15 gives degrees, so 2 h becomes 30 degrees before the conversion to radians.
      l_ha1 = l_math.DegreesToRads(l_ha * 15)
      ' p_gp goes straight into Sin and Cos inside eqhor, so it must already be in radians.
      Call eqhor(l_ha1, l_dec, p_gp, l_azir, l_altr)
      p_az = l_math.RadsToDegrees(l_azir)
      p_alt = l_math.RadsToDegrees(l_altr)

   End Sub

   ''' <summary>
   ''' The inverse of RADecToAltaz: altitude and azimuth (degrees, azimuth from north through east)
   ''' seen from latitude pLatitude (degrees) at local sidereal time pLST (hours) back to right
   ''' ascension (hours) and declination (degrees).
   ''' </summary>
   Public Sub AltAzToRaDec(ByVal pAlt As Double, ByVal pAz As Double, ByVal pLatitude As Double, ByVal pLST As Double, _
                           ByRef pRA As Double, ByRef pDec As Double)
      Dim rad As Double = PI / 180
      Dim alt As Double = pAlt * rad, az As Double = pAz * rad, lat As Double = pLatitude * rad
      Dim sinDec As Double = Sin(alt) * Sin(lat) + Cos(alt) * Cos(lat) * Cos(az)
      ' Hour angle (radians): negative east of the meridian, positive west.
      Dim ha As Double = Atan2(-Sin(az) * Cos(alt) * Cos(lat), Sin(alt) - Sin(lat) * sinDec)
      pRA = pLST - ha / rad / 15
      pRA -= 24 * Floor(pRA / 24)
      pDec = Asin(Max(-1.0, Min(1.0, sinDec))) / rad
   End Sub
   '
   Public Function getAltAzData(ByVal pDateTime As Date, ByVal pRA As Double, ByVal pDec As Double, _
                                ByVal pTZ As Integer, ByVal pDS As Integer, ByVal pLatitude As Double, _
                                ByVal pLongitude As Double) As Array
      'returns array of hour, azimuth, altitude at hourly intervals
      Dim larr As Array, math As calculatiions, i As Integer
      Dim l_az As Double, l_alt As Double, l_DaylightSavings As Integer, l_TimeZone As Integer
      Dim lval() As Double, l_TimeGMT As Double, l_GST As Double, l_lst As Double
      Dim l_Year As Long, l_Month As Long, l_Day As Long, l_LngEast As Double
      Dim l_time_to_process As Double, l_date As Date, LatitudeInRadians As Double, l_veriftime As String = ""
      ' The result is 24 rows by 3 columns of Single: column 0 is the hour, column 1 the azimuth
      ' and column 2 the altitude, both in degrees.
      larr = Array.CreateInstance(GetType(Single), 24, 3)
      l_time_to_process = 0
      l_DaylightSavings = pDS
      l_TimeZone = pTZ
      l_LngEast = pLongitude
      LatitudeInRadians = pLatitude
      math = New calculatiions
      Call fieldValidation.utlValidDate(pDateTime, l_date, l_Day, l_Month, l_Year, l_veriftime)
      ' Latitude is converted to radians once, outside the loop, because RADecToAltaz hands it on
      ' to eqhor unchanged.
      LatitudeInRadians = math.DegreesToRads(LatitudeInRadians)
      'returns array
      For i = 0 To 23
         ' The loop counter is the clock time, so the rows cover whole local hours 0 to 23 of the
         ' given day.
         Call RADecToAltaz(l_DaylightSavings, l_TimeZone, l_LngEast, LatitudeInRadians, l_Day, l_Month, _
                           l_Year, i, l_TimeGMT, l_GST, l_lst, pRA, pDec, l_alt, l_az)
         larr.SetValue(i, i, 0)
         larr.SetValue(Convert.ToSingle(l_az), i, 1)
         larr.SetValue(Convert.ToSingle(l_alt), i, 2)
      Next i
      getAltAzData = larr
   End Function
   '
   '
   ' compute rise and set times in local civil time (hours)
   ' given local longitude pLng (degrees), latitude Platz (degrees), date Pdate (MM/DD/YYYY),
   '       object's coordinates right ascension (hours, minutes, seconds) and
   '       declination (degrees, minutes, seconds)
   ' Return the time with the object's centre 34 minutes above horizon
   Public Sub RiseSet(ByVal pLng As Double, ByVal PSTD As String, ByVal Pdate As String, _
                      ByVal Platz As Double, ByVal PTimeZone As Integer, _
                      ByVal puserealtime As String, ByVal pRAhours As Double, _
                      ByVal pRAminutes As Double, ByVal pRAseconds As Double, _
                      ByVal pDECdegrees As Double, ByVal pDECminutes As Double, _
                      ByVal pDECseconds As Double, ByVal pDS As Integer, _
                      ByRef perr1 As Single, ByRef pRiseTime As Double, ByRef psetTime As Double)
      '
      ' perr1 is 0 if no error, -1 or 1 if no rise or set time exists
      ' = 2 if diverge case where denominator < 1e-10
      '
      ' H is adjustment to x-transit to correspond with 34 minutes above horizon (radians)
      ' 34 minute adjust (= .5 degrees) for astronomical refraction
      '
      ' Variable names used after those in Meeus 1991 - "Astronomial Algorithms" p 102
      '
      ' -----------------------------------------------------------------
      Dim Cosy, ltheta, InvCosOfTheta, d, e
      Dim lm, lPhi, lCosLat, DeltTheta, lCosDec, Px0, H
      Dim l_day As Double
      Dim utok As Boolean
      Dim l_time, d1, InvCosOfDelta, y1, Pal, x1, x2
      Dim lTimeZone As Integer, l_month As Integer
      Dim sgy As Object = 0
      Dim PalRad, Psi, lSinLat, Sinalt
      Dim y2 As Object = 0
      Dim lSign, temp2, lx, lTwoPi, lTanDec
      Dim Hzero As Object = 0
      Dim lRAdecimal, l_hr, l_min, l_sec, lDelta, temp1
      Dim l_year As Integer
      '
      d1 = 0
      y1 = 0
      utok = False

      Dim pMath As New calculatiions
      Dim cal As New calendar
      '
      ' Because our computer is located west of the Greenweich meridian
      ' we reverse the sign of the time zone. (Computer programs call for
      ' TIMEZONE positive when we are East from Greenwich!
      '
      lTimeZone = -PTimeZone
      '
      ' Longitude is given in degrees east of the Greenwich meridian, converted to hours
      '
      pLng = pLng / 15
      Pal = Platz
      '
      ' Latitude must be given in radians
      '
      PalRad = pMath.CalcRadians(Pal)
      ' Get the DATE into a numerical form
      '
      If puserealtime <> "Y" Then
         ' utok is always False at this point, so Pdate is read as MM/DD/YYYY: characters 1-2 are
         ' the month, 4-5 the day and the last four the year.
         If utok Then
            l_month = Mid(Pdate, 4, 2)
            l_day = Left(Pdate, 2)
         Else
            l_month = Left(Pdate, 2)
            l_day = Mid(Pdate, 4, 2)
         End If
         l_year = Right(Pdate, 4)
      Else
         l_month = Date.Now.Month
         l_day = Date.Now.Day
         l_year = Date.Now.Year
      End If
      l_time = 1
      '
      ' Convert right ascension, declination and the 34 minutes adjustment to decimal form
      '
      l_hr = pRAhours : l_min = pRAminutes : l_sec = pRAseconds
      ' HMStoDecimal writes its result into Hzero, which is reused as scratch for each conversion.
      Call calculatiions.HMStoDecimal(l_hr, l_min, l_sec, Hzero)
      lRAdecimal = Hzero
      l_hr = pDECdegrees : l_min = pDECminutes : l_sec = pDECseconds
      Call calculatiions.HMStoDecimal(l_hr, l_min, l_sec, Hzero)
      lDelta = pMath.CalcRadians(Hzero)
      ' 0:34:00 gives 34 / 60 = 0.5667 degrees of refraction allowance.
      l_hr = 0 : l_min = 34 : l_sec = 0
      Call calculatiions.HMStoDecimal(l_hr, l_min, l_sec, Hzero)
      ' Alt h is 34 minutes = .5667 degrees
      H = pMath.CalcRadians(Hzero)
      ' From here on, Hzero holds the right ascension in decimal hours, which is the transit time
      ' the semi-arc is measured from.
      Hzero = lRAdecimal
      lCosLat = Cos(PalRad)
      lSinLat = Sin(PalRad)
      ' This is 2 pi, the period used when wrapping angles in radians.
      lTwoPi = 6.283185308
      lCosDec = Cos(lDelta)
      Cosy = lCosDec * lCosLat

      ' If cos(declination) * cos(latitude) is almost zero (the object or the observer at a pole),
      ' perr1 = 2 and the rise and set outputs are left unchanged.
      If Abs(Cosy) < 1.0E-10 Then
         perr1 = 2
         Exit Sub
      Else    ' sensible computation so far
         DeltTheta = lSinLat / lCosDec
         ' The ratio is clamped to -1..1 so that Acos below always gets a valid argument.
         If DeltTheta > 1 Then DeltTheta = 1
         If DeltTheta < -1 Then DeltTheta = -1
      End If
      Psi = Acos(DeltTheta)
      Sinalt = Sin(Psi)
      Px0 = H * Sinalt
      temp1 = lDelta + H * DeltTheta
      temp2 = Sin(temp1)
      lTanDec = Tan(temp1)
      ' lPhi is -tan(latitude) * tan(adjusted declination), the cosine of the rising hour angle.
      lPhi = -1 * lSinLat * lTanDec / lCosLat
      ' Below -1 the object stays above the horizon all day; above 1 it never rises. In both cases
      ' the rise and set outputs are left unchanged.
      If lPhi < -1 Then perr1 = -1 : Exit Sub
      If lPhi > 1 Then perr1 = 1 : Exit Sub
      '   Ok, no errors to report
      perr1 = 0
      InvCosOfDelta = Acos(lPhi)
      ' 3.819718634 is 12 / pi and turns radians into hours; pi / 2 rad gives 6 h.
      InvCosOfDelta = (InvCosOfDelta + Px0) * 3.819718634
      ' rise is before transit, set is after transit
      x1 = 24 + Hzero - InvCosOfDelta
      x2 = Hzero + InvCosOfDelta
      lm = temp2 / lCosLat
      ltheta = Acos(lm)
      InvCosOfTheta = lTwoPi - ltheta
      d = x1
      e = 24
      ' CorrectB wraps each time into 0 to 24 by shifting it one period.
      d = CorrectB(d, e)
      x1 = d
      d = x2
      d = CorrectB(d, e)
      x2 = d
      d = ltheta
      e = lTwoPi
      d = CorrectB(d, e)
      ltheta = d
      d = InvCosOfTheta
      d = CorrectB(d, e)
      InvCosOfTheta = d
      '
      ' These are time differences from Greenwich, so
      ' correct by pLng east from Greenwich
      '
      lSign = -1
      lx = x1 - pLng
      Call cal.Gtime(lx, l_year, l_month, l_day, d1, lSign, y1, sgy, y2)
      ' Adjust for time zone and daylight saving
      If lTimeZone > 0 Then
         y1 = y1 - lTimeZone
         y1 = y1 + pDS

         ' A single step brings the hour back into 0 to 24 only while the added offsets total less
         ' than one day.
         If y1 < 0 Then y1 = y1 + 24
         If y1 >= 24 Then y1 = y1 - 24

      Else

         y1 = y1 - lTimeZone
         y1 = y1 + pDS

         If y1 < 0 Then y1 = y1 + 24
         If y1 >= 24 Then y1 = y1 - 24
      End If
      ' y1 = 5 and sgy = 30 give 5.5 h.
      pRiseTime = y1 + sgy / 60

      lx = x2 - pLng
      Call cal.Gtime(lx, l_year, l_month, l_day, d1, lSign, y1, sgy, y2)
      If lTimeZone > 0 Then
         y1 = y1 - lTimeZone
         y1 = y1 + pDS

         If y1 < 0 Then y1 = y1 + 24
         If y1 >= 24 Then y1 = y1 - 24

      Else

         y1 = y1 - lTimeZone
         y1 = y1 + pDS

         If y1 < 0 Then y1 = y1 + 24
         If y1 >= 24 Then y1 = y1 - 24
      End If
      psetTime = y1 + sgy / 60
   End Sub
   ''' <summary>
   ''' Shifts pB by a single period Pc: with Pc = 24, -3 becomes 21 and 27 becomes 3. Values further
   ''' out than one period stay out of range, and pB equal to Pc is returned unchanged.
   ''' </summary>
   Private Function CorrectB(ByVal pB As Double, ByVal Pc As Double) As Double
      'Little function to change time difference near Jan 1 or in January
      'from interval 0 to 24 hours to -24 to 0 hours i.e. correct retrogression
      'of time due to Earths rotating backwards a day every year. Not a big deal
      ' for our Alt/Az calc.
      Dim lreturn As Double
      lreturn = pB
      If pB < 0 Then lreturn = pB + Pc
      If pB > Pc Then lreturn = pB - Pc
      CorrectB = lreturn
   End Function

   Private Sub eqhor(ByVal p_x As Double, ByVal p_y As Double, _
                     ByVal p_gp As Double, ByRef p_p As Double, _
                     ByRef p_q As Double)
      ' p_x and p_y are input variables and p_p and p_q are output variables
      ' p_x  = hour angle
      ' p_y  = declination
      ' p_gp = observer's geographic latitude
      ' p_p  = azimuth
      ' p_q  = elevation
      Dim l_math As New calculatiions
      Dim l_m, l_n As Double
      Dim l_cg As Double = Cos(p_gp)
      Dim l_z As Double, l_e As Double, l_f As Double
      Dim l_sg As Double = Sin(p_gp)
      Dim l_cy As Double, l_sx As Double, l_sy As Double
      Dim l_cx As Double
      Dim l_pi2 As Double = 2 * PI
      '
      ' Left hanbd side of p. 88, Equations 13.10, Meeus 1991, "Astronomical Algorithms"
      '
      l_sy = Sin(p_y)
      l_cy = Cos(p_y)
      l_sx = Sin(p_x)
      l_cx = Cos(p_x)
      ' sin(alt) = sin(dec) sin(lat) + cos(dec) cos(lat) cos(HA).
      l_m = l_sy * l_sg + l_cy * l_cg * l_cx
      p_q = l_math.InvSine(l_m)
      '
      ' This routine uses formula for computing azimuth that have 
      ' 0/0 special cases. Basic doesn't like these, so the denominator l_n
      ' is kept from being less than 1.0e-10
      '
      l_f = Cos(p_q)
      l_n = l_cg * l_f
      ' The denominator is zero with the object at the zenith or the observer at a pole, so it is
      ' floored to keep the division finite.
      If l_n < 1.0E-10 Then l_n = 1.0E-10
      l_z = (l_sy - l_sg * l_m) / l_n
      ' For an object at a celestial pole rounding can put l_z a hair beyond 1, where InvCos has no value.
      l_z = Math.Max(-1.0, Math.Min(1.0, l_z))
      p_p = l_math.InvCos(l_z)
      ' Arccos cannot tell east from west. A positive sine of the hour angle means the object is
      ' past the meridian, so the angle is reflected into the western half.
      If l_sx > 0 Then
         p_p = l_pi2 - p_p
      End If
      '
   End Sub
   Private Sub hrang(ByVal p_x As Double, ByVal p_sg As Double, _
                     ByVal p_gl As Double, ByRef p_p As Double)

      '
      ' x = Right Ascension (RA, hours)
      ' sg = GST 
      ' gl = observer's geographic longitude
      ' p = hour angle (ha, hours)
      ' Compute hour angle of a point on celestial sphere with
      ' right ascension x when local siderial time
      ' of observer with geographic longitude gl is sg
      '
      ' Working in hours and fractions of an hour. 360 degrees = 24 hours
      '
      ' sg + gl/15 is Local Sidereal Time (LST)
      '
      Dim sgt As Double = p_sg + p_gl / 15
      Dim l_temp As Double
      ' Loops rather than a single step, so any size of value wraps. Exactly 24 is kept, because
      ' the test is > and not >=.
      While sgt > 24 : sgt = sgt - 24 : End While
      While sgt < 0 : sgt = sgt + 24 : End While
      '
      l_temp = sgt - p_x
      '
      ' adjust into the range 0 to 24 hours
      '
      While l_temp > 24 : l_temp = l_temp - 24 : End While
      ' LST 8 h with RA 10 h gives -2, which wraps to a 22 h hour angle.
      While l_temp < 0 : l_temp = l_temp + 24 : End While
      '

      p_p = l_temp
      '
   End Sub


End Class
