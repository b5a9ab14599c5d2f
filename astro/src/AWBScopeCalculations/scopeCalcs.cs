/*
 * Optics arithmetic for telescopes and cameras. Static methods turn focal lengths, focal ratios,
 * apertures and sensor sizes into results, which they write through ref parameters or return. Each
 * method catches any exception and passes its message, with the method name, to
 * EvroRio.AwbMsg.MsgFatal. The ref outputs then keep whatever was assigned before the throw. The
 * methods share no state, so they can be called in any order.
 */
using System;

namespace AWBScopeCalculations
{
    public sealed class scopeCalcs
    {
        public static void EyepieceMagandFOV(int pScopeFL,
            float pEyepieceFL,
            int pEyepieceFOV,
            ref double pmag,
            ref double pRealFOV)
        {
            try
            {
                // An int divided by a float uses float division, so 1000 / 25 gives 40x, and a
                // zero eyepiece focal length gives infinity rather than an exception.
                pmag = pScopeFL / pEyepieceFL;
                // The apparent field divided by magnification gives the true field, for example 52
                // / 40 = 1.3.
                pRealFOV = pEyepieceFOV / pmag;
            }
            catch (Exception ex)
            {
                EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        public static void EyepieceProjection(int pProjectionDistance,
            float pCurrEyepieceProjectionFL,
            int pScopeFL,
            float pScopeFR,
            ref double pNewMag,
            ref double pNewFL,
            ref double pNewFR)
        {
            try
            {
                // For example, a distance of 100 with a 25 focal length gives (100 - 25) / 25 = 3.
                pNewMag = (pProjectionDistance - pCurrEyepieceProjectionFL) / pCurrEyepieceProjectionFL;
                pNewFL = pScopeFL * pNewMag;
                pNewFR = pScopeFR * pNewMag;
            }
            catch (Exception ex)
            {
                EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        public static void FocalReducerNewFR(int pCurrTelescopeAperture,
            int pDistanceToCCD,
            int pFocalreducerFocalLength,
            float pScopeFocalRatio,
            ref double pNewScopeFR,
            ref double pNewScopeFL)
        {
            try
            {
                // The double cast avoids integer division; for example, 100 and 200 give (1 - 0.5)
                // * 10 = 5.
                pNewScopeFR = (1 - pDistanceToCCD / (double)pFocalreducerFocalLength) * pScopeFocalRatio;
                // The new focal length is aperture times the new ratio, for example 200 * 5 =
                // 1000.
                pNewScopeFL = pCurrTelescopeAperture * pNewScopeFR;
            }
            catch (Exception ex)
            {
                EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }

        public static void CcdFOV(
            double pCCDPixelSizeX,
            double pCCDPixelSizeY,
            int pCCDChipSizeX,
            int pCCDChipSizeY,
            int pCCDBinning,
            int pScopeFocalLength,
            ref double pArcSecsPerPixel,
            ref double pCCDFOVX,
            ref double pCCDFOVY)
        {
            try
            {
                // calc arc seconds per pixel for x and y assuming pixels are squared 
                pArcSecsPerPixel = Math.Sqrt(pCCDPixelSizeX * pCCDBinning * (pCCDPixelSizeY * pCCDBinning)) / (0.00485 * pScopeFocalLength);

                // 3438 is about the arcminutes in a radian, and binning does not change the field;
                // for example, 1000 * 9 / (1000 * 1000) * 3438 gives about 30.9.
                pCCDFOVX = 3438d * (pCCDChipSizeX * pCCDPixelSizeX) / (pScopeFocalLength * 1000);
                pCCDFOVY = 3438d * (pCCDChipSizeY * pCCDPixelSizeY) / (pScopeFocalLength * 1000);
            }
            catch (Exception ex)
            {
                EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
            }
        }
        public static double calcFilterMinSize(double pScopeAperture, double pScopeFocalLength, double pScopeCCDdiaganol, double pScopeCCDtoFilterDistance)
        {
            try
            {
                // Half the diagonal over the focal length is the small-angle half field in
                // radians.
                double angleAsRads = (pScopeCCDdiaganol / 2) / pScopeFocalLength;
                return (pScopeFocalLength - pScopeCCDtoFilterDistance) * (angleAsRads / 0.5) + pScopeCCDtoFilterDistance / (pScopeFocalLength / pScopeAperture);
            }
            catch (Exception ex)
            {
                EvroRio.AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                // Zero signals failure to the caller.
                return 0;
            }
        }

    }

}
