/*
 * Projects a latitude and longitude onto a disc of a given radius with an orthographic projection,
 * viewed from a centre at the tilt latitude and the origin longitude. CalcObliqueProjectionXY
 * converts its angles through DegToRads, which multiplies by a shared degree-to-radian constant,
 * then computes X, Y and a visibility value. On an exception it reports the error and returns the
 * origin point with zero visibility.
 */
using EvroRio;
using System;
using System.Drawing;
using System.Reflection;

namespace AWBCelestialSphere
{
    public class OrthographicObliqueProjection
    {
        // Returns the projected point and the visibility factor (positive on the visible hemisphere).
        public (PointF, double) CalcObliqueProjectionXY(double pCircleRadius,
                                                        double pLatitudeInDegrees,
                                                        double pLatitudeTiltInDegrees,
                                                        double pLongitudeOriginInDegrees,
                                                        double pLongitudeInDegrees)
        {
            try
            {
                double latRad = DegToRads(pLatitudeInDegrees);
                double tiltRad = DegToRads(pLatitudeTiltInDegrees);
                double deltaLongRad = DegToRads(pLongitudeInDegrees - pLongitudeOriginInDegrees);

                PointF point = new PointF(0f, 0f);
                // With tilt 0, latitude 0, a longitude difference of 90 and radius 100, X is 100
                // and Y is 0: the point lies on the right edge.
                point.X = (float)(pCircleRadius * Math.Cos(latRad) * Math.Sin(deltaLongRad));
                // The view centre (latitude equal to the tilt, longitude difference 0) gives X 0
                // and Y R(cos t sin t - sin t cos t) = 0, the disc centre.
                point.Y = (float)(pCircleRadius * (Math.Cos(tiltRad) * Math.Sin(latRad)
                                                   - Math.Sin(tiltRad) * Math.Cos(latRad) * Math.Cos(deltaLongRad)));

                // This is the cosine of the angular distance from the view centre, so it is 1 at
                // the centre, 0 on the rim and negative on the far side; the edge example above
                // gives 0.
                double visibility = Math.Sin(tiltRad) * Math.Sin(latRad)
                                    + Math.Cos(tiltRad) * Math.Cos(latRad) * Math.Cos(deltaLongRad);

                return (point, visibility);
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return (new PointF(0f, 0f), 0d);
            }
        }

        private double DegToRads(double pDegs)
        {
            try
            {
                return pDegs * astro.globalConsts.DEGTORAD;
            }
            catch (Exception ex)
            {
                AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
                return 0d;
            }
        }
    }
}
