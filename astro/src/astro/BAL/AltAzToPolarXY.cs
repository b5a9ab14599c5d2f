namespace astro.BAL {
/*
1. Center of the Circle

This is the easy part! The coordinates of the circle's center, (Xc, Yc), are the center of your drawing area. If your area is 400 pixels wide and 400 pixels tall, then:

Xc = 400/2 = 200
Yc = 400/2 = 200
So, the center of the circle is at (200, 200). The zenith is plotted at this point. 

2. Radius of the Circle (R)

This is also straightforward. The radius R is half of the width or height, whichever is smaller (to account for non-square drawing areas). In our case, it's 200.
 */
    public static class AltAzToPolarXY {
        // Struct to hold our 2D coordinates (X, Y)
        public struct Vector2 {
            public double X;
            public double Y;
        }

        /// <summary>
        /// Maps altitude and azimuth in degrees to a point on a round chart centred on the canvas.
        /// Altitude 90 lands on the centre and altitude 0 on the rim. Negative altitudes land
        /// outside the circle, because nothing clamps them.
        /// </summary>
        public static Vector2 AltitudeAzimuthToPolar( double altitude,  double azimuth,  double canvasWidth,  double canvasHeight,  double azimuthOffset = 90) {
  
            // Convert degrees to radians for trigonometric functions
            double altRad = altitude * System.Math.PI / 180.0; 
            // With the default offset of 90, azimuth 90 gives angle 0 and points right of centre.
            // Azimuth 0 gives -90 degrees: the point is at the top when y grows downward.
            double azimuthAdjusted = (azimuth - azimuthOffset) * System.Math.PI / 180.0;

            // Calculate the zenith angle (distance from the zenith)
            double zenithAngle = 90.0 - altitude;

            // Normalise the zenith angle to a radius (0 to 1)
            double normRadius = zenithAngle / 90.0; 

            // Calculate the center and maximum radius of the drawing area
            double centerX = canvasWidth / 2.0; 
            double centerY = canvasHeight / 2.0; 
            // Taking the smaller side keeps the whole circle inside a non-square canvas. For
            // example, 400x300 gives R = 150.
            double R = System.Math.Min(canvasWidth, canvasHeight) / 2.0;

            // Calculate the plot radius, which is normalized radius times the maximum radius
            double plotRadius = normRadius * R;

            // Convert Polar Coords to Cartesian Coords
            double x = plotRadius * System.Math.Cos(azimuthAdjusted) + centerX;
            // Worked example on 400x400: altitude 45, azimuth 180 gives radius 100 and angle 90,
            // so the point is (200, 300).
            double y = plotRadius * System.Math.Sin(azimuthAdjusted) + centerY;

            return new Vector2 { X = x, Y = y };

        }
    }
}
