using System;
using System.Reflection;
using astro;
using EvroRio;

namespace astro
{
    /// <summary>
    /// A class of fucntions to calculate/convert an AltAz (Alitude, Azimuth) to an XY position on the planaesphere.
    /// The X,Y this application works with to plot and control the planaesphere arm is measured in Stepper Motor
    /// Steps. Since the planesphere is a semi-spherical plastic dome (a circular solid cut through the center) 
    /// we need to flatten that dome to an XY system as if we are looking down on it. This is the basis for these
    /// calculations. I.e. to plot Alt 40, Azm 225 on the dome current plase from the Sun's position, we calcu lae
    /// the pixel position that corresponds to that transforms degrees from center to Steppe Motors.
    /// </summary>
    public sealed class calcPlanesphere
    {
        /// <summary>
        /// Public function to calulate planesphere X, Y based on alt,azm. I.e. the position on the 
        /// planesphere usually expressed in stepper motor steps to the target. The communciation with the
        /// stepper ,otors is done via serial port communication externally to this function set.
        /// </summary>
        /// <param name="pAltitude"> The current Alitude as Double</param>
        /// <param name="pAzimuth">The current Azimuth as Double</param>
        /// <param name="pX">A reference paremter for the cacluated X position on the graph 0,0. 
        /// THe steper motors move the planesphere along the XY axis to the X, Y Position</param>
        /// <param name="py">A reference paremter for the cacluated Y position on the graph 0,0
        /// THe steper motors move the planesphere along the XY axis to the X, Y Position</param>
        /// <param name="pRotationDegrees">The current Planesphere Rotation directly from the dlg object</param>
        /// <param name="pPlanesphereRadius">The size of the planesphere radius currently in Steps</param>
        /// <param name="pPlanespherecpX">The current center position of the planesphere on the monitor in the planesphere psnl</param>
        /// <param name="pPlanespherecpY">The current center position of the planesphere on the monitor in the planesphere psnl</param>
        public static void calcPlanesphereXYfromAltAZ(double pAltitude, double pAzimuth, ref int pX, ref int py,
                                                      int pRotationDegrees, int pPlanesphereRadius,
                                                      int pPlanespherecpX, int pPlanespherecpY)
        {
            double r = 0;
            try
            {

                // Why 5400 - The planesphere graph legends (pix/Altitude) are out in 60 to the degree and radius divides
                // into 360 degrees. I.e. 90 degrees (1/4 of 360)  wold be one quarter of the radius
                // 60 * 360 should the total hours. 
                double scaler = pPlanesphereRadius / 5400d;

                // The dome rotation is added before the trig. Only one wrap is applied, so the
                // result stays within 0 to 360 only while azimuth plus rotation is at most 720.
                // Exactly 360 is left as it is, which the sine and cosine treat the same as 0.
                pAzimuth += pRotationDegrees;
                if (pAzimuth > 360)
                    pAzimuth -= 360;

                // Altitude runs linearly from the rim to the centre: 0 degrees gives r equal to
                // the radius, and 90 degrees gives r equal to radius minus scaler times 5400,
                // which is 0. For a radius of 5400 steps and altitude 40, r is 5400 - 2400 = 3000.
                r = pPlanesphereRadius - (scaler * (pAltitude * 60)); // subtract because we calc r from the xy inverse so to speak

                // We calc r from radius (our known) then calc delta x, y from cos sin functions
                // I.e. adjX = SIN(radian) * r and adj Y = COS(radian) * r
                double azmRads = (pAzimuth) * (System.Math.PI / 180);
                // Sine feeds X and cosine feeds Y, so azimuth 0 points along Y and azimuth 90
                // points along X. Azimuth 90 with r 3000 gives newX 3000 and newY about 0.
                double newX = System.Math.Sin(azmRads) * r;
                double newY = System.Math.Cos(azmRads) * r;

                // Both offsets are subtracted from the centre, so azimuth 0 lands above the centre
                // in screen terms and azimuth 90 lands to its left. calcAltAzFromXY relies on this
                // same orientation.
                pX = (int)System.Math.Round(pPlanespherecpX - newX);
                py = (int)System.Math.Round(pPlanespherecpY - newY);
            }
            catch (Exception ex)
            {
                // When an error occurs, pX and py keep whatever values the caller passed in.
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        private static readonly EvroRio.SiderialTime lst = new SiderialTime();
        private static readonly EvroRio.Coordinates gcoord = new Coordinates();

        public static int degreesBewteen(int pAngle1, int pAngle2, ref bool pSpan360)
        {
            try
            {
                // The result is not normalised. A negative difference down to -180 is returned as
                // it is, and a difference whose size is above 180 is folded to 360 minus that size
                // with pSpan360 set.
                // For example, 350 and 10 gives 20 with span true.
                int degrees = pAngle1 - pAngle2;
                if (degrees <= 180 && degrees >= -180)
                {
                    pSpan360 = false;
                    return degrees;
                }
                else
                {
                    pSpan360 = true;
                    return 360 - Math.Abs(degrees);
                }
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
            return 0;
        }

        /// <summary>
        /// The Planesphere works in stepper motor steps at the moment as it moves in precise steps to allow rslow/fast slew
        /// speeds. At the moment 0deg is at 6H and -30 deg is at 8H.  The angle is not linear so we work the scale 
        /// positions in raw steps as degrees are different at 8H than 18H. THe dome is a sphere so degrees turn into vast 
        /// different sizes as we get to 0 and -90. Because we drive this in steps and not degrees we need to be able to
        /// calculate the x and y postitons from alt,azm which is what this function does.
        /// </summary>
        /// <param name="pX"></param>
        /// <param name="pY"></param>
        /// <param name="pPlanespherecpX"></param>
        /// <param name="pPlanespherecpY"></param>
        /// <param name="pPlanesphereRadius"></param>
        /// <param name="pRotationDegrees"></param>
        /// <param name="pAlt"></param>
        /// <param name="pAz"></param>
        public static void calcAltAzFromXY(int pX, int pY, int pPlanespherecpX, int pPlanespherecpY,
                                           int pPlanesphereRadius, int pRotationDegrees, ref double pAlt, ref double pAz)
        {

            try
            {
                int newX, newY, secW, secH;
                double alt;
                double azm = 0.0;

                newX = pX - pPlanespherecpX;
                newY = pY - pPlanespherecpY;

                // Each quadrant branch assigns azm, but that value is always overwritten by the
                // Atan2 result below. A zero on either axis skips all four branches.
                if ((newX > 0) & (newY < 0))
                {
                    secW = System.Math.Abs(newX);
                    secH = System.Math.Abs(newY);
                    double ratio = secH / (double)secW;
                    azm = 270.0 + System.Math.Atan(ratio) * 180 / System.Math.PI;
                }

                if ((newX < 0) & (newY < 0))
                {
                    secW = System.Math.Abs(newX);
                    secH = System.Math.Abs(newY);
                    double ratio = secH / (double)secW;
                    azm = 90.0 - System.Math.Atan(ratio) * 180 / System.Math.PI;
                }

                if ((newX < 0) & (newY > 0))
                {
                    secW = System.Math.Abs(newX);
                    secH = System.Math.Abs(newY);
                    double ratio = secH / (double)secW;
                    azm = 90.0 + System.Math.Atan(ratio) * 180 / System.Math.PI;
                }

                if ((newX > 0) & (newY > 0))
                {
                    secW = System.Math.Abs(newX);
                    secH = System.Math.Abs(newY);
                    double ratio = secH / (double)secW;
                    azm = 270.0 - System.Math.Atan(ratio) * 180 / System.Math.PI;
                }

                double theta = System.Math.Atan2(newY, newX);
                double thetaDegrees = theta * 180 / System.Math.PI;

                // Atan2 gives the angle from +X with Y pointing down the screen. 90 - theta + 180
                // turns it back into the azimuth convention of calcPlanesphereXYfromAltAZ, and the
                // extra 360 keeps the value positive before the modulo. For example, a point
                // straight above the centre (newX 0, newY < 0) gives theta -90 and azm 0.
                azm = (90 - thetaDegrees + 360 + 180) % 360;
                secW = System.Math.Abs(newX);
                secH = System.Math.Abs(newY);
                // The distance is rounded to whole steps before altitude is derived. This altitude
                // is linear in distance, the same as the forward conversion.
                int delta = (int)System.Math.Round(System.Math.Sqrt(secW * secW + secH * secH));

                // 90 degrees is the total of the hypotenuse, so turn it into a percent
                alt = 90.0 - ((delta / (double)pPlanesphereRadius) * 90);
                // Only the upper bound is clamped. A click outside the radius gives a negative
                // altitude.
                if (alt > 90)
                    alt = 90;

                // Korrect azm for the planesphere rotation
                azm = azm + 360 - pRotationDegrees;
                // Because 360 was added, azm here stays between 360 - pRotationDegrees and 720 -
                // pRotationDegrees. Which of these corrections fires depends on the rotation
                // value.
                if (azm < 0)
                    azm = 360 - System.Math.Abs(azm);

                if (azm >= 360)
                    azm = 360 - azm;

                // Korrect alt/azm to positive values only
                pAlt = alt;
                pAz = System.Math.Abs(azm);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }

        /// <summary>
        /// We do not have calcs to convert Alt/AZ to RA/DEC directly. If we want to "map" a mouseclick(x,y) from the planesphere
        /// gui so that we can chose the clicked on point as a target we need to do each conversion one by one as it requirese
        /// the current LST time which may vary.
        /// 
        /// This function expects a mouseclick to be converted into x,y Alt,Azm Degreese and will return the RA, DEC needed for 
        /// a target as it would be at that same location.
        /// </summary>
        /// <param name="pAlt">mouse click Alt as Degrees</param>
        /// <param name="pAz">mouse click Az asm Degreese</param>
        /// <param name="pLatitudeDegs">Observing site latitude</param>
        /// <param name="pLongitudeDegs">Observing site latitude</param>
        /// <param name="pDate">Obs date</param>
        /// <param name="pTm">Observation Time as double</param>
        /// <param name="pDS">Dayligh savings 1 or 0</param>
        /// <param name="pTZ">Timezonde (6 for Central)</param>
        /// <param name="pRA">Referenmce setting</param>
        /// <param name="pDec">Reference setting</param>
        public static void calcRADecFromAltAz(double pAlt, double pAz, double pLatitudeDegs, double pLongitudeDegs,
                                              DateTime pDate, double pTm, int pDS, int pTZ, ref double pRA, ref double pDec)

        {
            try
            {
                int day = pDate.Day;
                int month = pDate.Month;
                int year = pDate.Year;

                double lstValue = 0;
                double lstH = 0;
                double lstS = 0;
                // lstS from this call is what gets passed on as the sidereal time. lstValue and
                // lstH are not used.
                lst.ConvertLocalTimeToLST(pDS, pTZ, pLongitudeDegs, day, month, year, pTm,
                                          ref lstValue, ref lstH, ref lstS);
                // gcoord is a shared static instance, so every call goes through the same object.
                gcoord.AltAzToRaDec(pAlt, pAz, pLatitudeDegs, lstS, ref pRA, ref pDec);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
            }
        }


    }

}
