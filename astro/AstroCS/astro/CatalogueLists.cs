/*
 * Defines the row types for the catalogue grids. Most derive from CataloguePosition, whose
 * SetPosition turns RA hours, minutes and seconds, plus a Dec sign with degrees, minutes and
 * seconds, into decimal ra and dec and into zero-padded text. Each of those constructors stores
 * its own columns and calls SetPosition last. Catalogues without seconds pass zero, and the double
 * star rows then cut the zero seconds off the text. G2VStars and MPCcometList stand apart: they
 * keep the text they are given and have no decimal position.
 */
using System;
using System.Globalization;
using EvroRio;

namespace astro
{
    // Rows of the catalogue grids that DataAccessLayer builds from the DAL files: each row keeps
    // what it was given and adds the position as decimal RA (hours) / Dec (degrees) and as text.

    /// <summary>Position fields shared by the catalogue rows.</summary>
    public abstract class CataloguePosition
    {
        public double ra { get; set; }
        public double dec { get; set; }
        public string raStr { get; set; }
        public string decStr { get; set; }

        /// <summary>
        /// One converter is shared by every row of every catalogue, instead of one per row.
        /// </summary>
        private static readonly Calculatiions calc = new Calculatiions();

        protected void SetPosition(int pRAHrs, int pRAMins, double pRASecs, string pDecSign, int pDecDegs, int pDecMins, double pDecSecs)
        {
            ra = calc.HmsToDecimal(pRAHrs, pRAMins, pRASecs);
            // The degrees go through the same conversion as the hours, unsigned, and the sign is
            // applied afterwards from pDecSign. That way a Dec such as -0° 30' keeps its sign even
            // though its whole degrees are zero. Only "-" negates; "+", an empty string or
            // anything else gives a positive dec.
            dec = calc.HmsToDecimal(pDecDegs, pDecMins, pDecSecs);
            if (pDecSign == "-")
                dec = -dec;
            // Each part is padded to two digits with the invariant culture, and the seconds are
            // rounded to a whole number: hours 5, minutes 7 and seconds 9.6 give "05:07:10".
            // decStr puts pDecSign, as given, in front.
            raStr = pRAHrs.ToString("00", CultureInfo.InvariantCulture) + ":" + pRAMins.ToString("00", CultureInfo.InvariantCulture) + ":" + pRASecs.ToString("00", CultureInfo.InvariantCulture);
            decStr = pDecSign + pDecDegs.ToString("00", CultureInfo.InvariantCulture) + ":" + pDecMins.ToString("00", CultureInfo.InvariantCulture) + ":" + pDecSecs.ToString("00", CultureInfo.InvariantCulture);
        }
    }

    /// <summary>A row of the NGC/IC catalogue or of the user's finest NGC objects.</summary>
    public class NGCList : CataloguePosition
    {
        public string nbr { get; set; }
        public string type { get; set; }
        public string constCode { get; set; }
        public string magV { get; set; }
        public string magType { get; set; }
        public string size { get; set; }
        public string notes { get; set; }
        public string NGCorIC { get; set; }
        public string msrNbr { get; set; }
        public string caldwellNbr { get; set; }

        /// <summary>
        /// The argument order differs between row types: here pDecDegs comes before pDecSign,
        /// MessierList puts the sign first, and QuasarsList puts it after the Dec seconds. Check
        /// the order when changing a caller.
        /// </summary>
        public NGCList(int pNbr, string pType, string pConstCode, string pMagV, string pMagType, int pRAHrs, int pRAMins, double pRASecs, int pDecDegs, string pDecSign, int pDecMins, double pDecSecs, string pSize, string pNotes, string pNGCorIC, string pMsrNbr, string pCaldwellNbr)
        {
            // The number is stored as invariant text.
            nbr = pNbr.ToString(CultureInfo.InvariantCulture);
            type = pType;
            constCode = pConstCode;
            magV = pMagV;
            magType = pMagType;
            size = pSize;
            notes = pNotes;
            NGCorIC = pNGCorIC;
            msrNbr = pMsrNbr;
            caldwellNbr = pCaldwellNbr;
            SetPosition(pRAHrs, pRAMins, pRASecs, pDecSign, pDecDegs, pDecMins, pDecSecs);
        }
    }

    /// <summary>A row of the Messier catalogue: the same columns, and the same reading of them, as a Caldwell row.</summary>
    public class MessierList : CaldwellList
    {
        /// <summary>
        /// Every argument is passed on unchanged to CaldwellList.
        /// </summary>
        public MessierList(int pNbr, string pType, string pName, string pConstCode, double pMagnitude, int pRAHrs, int pRAMins, double pRASecs, string pDecSign, int pDecDegs, int pDecMins, double pDecSecs, string pDist, string pHowBig, string pDescription, int pNgcICnbr, string pNgcIc)
            : base(pNbr, pType, pName, pConstCode, pMagnitude, pRAHrs, pRAMins, pRASecs, pDecSign, pDecDegs, pDecMins, pDecSecs, pDist, pHowBig, pDescription, pNgcICnbr, pNgcIc)
        {
        }
    }

    /// <summary>
    /// A bright quasar row; redshift and distance stay as text.
    /// </summary>
    public class QuasarsList : CataloguePosition
    {
        public string name { get; set; }
        public string constCode { get; set; }
        public string redshift { get; set; }
        public double magV { get; set; }
        public double magAbs { get; set; }
        public string dist { get; set; }
        public string notes { get; set; }

        public QuasarsList(string pName, string pConstCode, int pRAHrs, int pRAMins, double pRASecs, int pDecDegs, int pDecMins, double pDecSecs, string pDecSign, string pRedshift, float pMagV, float pMagAbs, string pDist, string pNotes)
        {
            name = pName;
            constCode = pConstCode;
            redshift = pRedshift;
            // Widening the float to double exposes its binary error, so 17.3f becomes
            // 17.299999237...; rounding to two places gives the grid 17.3 back.
            magV = Math.Round(pMagV, 2);
            magAbs = Math.Round(pMagAbs, 2);
            dist = pDist;
            notes = pNotes;
            SetPosition(pRAHrs, pRAMins, pRASecs, pDecSign, pDecDegs, pDecMins, pDecSecs);
        }
    }

    /// <summary>A meteor shower and its radiant (RA hours and minutes, Dec whole degrees).</summary>
    public class MeteorShowersList : CataloguePosition
    {
        public string name { get; set; }
        public string dateOfMax { get; set; }
        public string ZHR { get; set; }
        public string radiantConstellation { get; set; }
        public string notes { get; set; }

        public MeteorShowersList(string pName, string pDateOfMax, string pZHR, string pRadiantConstellation, int pRAHrs, int pRAMins, string pDecSign, int pDecDegs, string pNotes)
        {
            name = pName;
            dateOfMax = pDateOfMax;
            ZHR = pZHR;
            radiantConstellation = pRadiantConstellation;
            notes = pNotes;
            // The radiant has no seconds and its Dec no minutes, so zeros are passed: RA 4 h 30 m
            // and Dec +58 become "04:30:00" and "+58:00:00".
            SetPosition(pRAHrs, pRAMins, 0, pDecSign, pDecDegs, 0, 0);
        }
    }

    /// <summary>A sun-like (G2V) star by its Hipparcos number.</summary>
    public class G2VStars
    {
        /// <summary>
        /// RA and Dec are kept only as the text given; unlike the other rows, there is no decimal
        /// position.
        /// </summary>
        public int hip { get; set; }
        public string raStr { get; set; }
        public string decStr { get; set; }
        public double magV { get; set; }
        public string spectralType { get; set; }

        public G2VStars(int pHip, string pRAStr, string pDecStr, float pMagV, string pSpectralType)
        {
            hip = pHip;
            raStr = pRAStr;
            decStr = pDecStr;
            // Rounded for the same reason as in QuasarsList.
            magV = Math.Round(pMagV, 2);
            spectralType = pSpectralType;
        }
    }

    /// <summary>A double star from the best double stars list.</summary>
    public class doubleStarsBestList : CataloguePosition
    {
        public string objectDesignation { get; set; }
        public string constCode { get; set; }
        public string saonbr { get; set; }
        public string name { get; set; }
        public double mag1 { get; set; }
        public double mag2 { get; set; }
        public double separation { get; set; }
        public string notes { get; set; }

        public doubleStarsBestList(string pObjectDesignation, string pConstCode, string pSaoNbr, string pName, float pMag1, float pMag2, float pSeparation, string pNotes, int pRAHrs, int pRAMins, string pDecSign, int pDecDegs, int pDecMins)
        {
            objectDesignation = pObjectDesignation;
            constCode = pConstCode;
            saonbr = pSaoNbr;
            name = pName;
            mag1 = Math.Round(pMag1, 2);
            mag2 = Math.Round(pMag2, 2);
            separation = Math.Round(pSeparation, 2);
            notes = pNotes;
            // With zero seconds, SetPosition yields "hh:mm:00" and "+dd:mm:00", and the two cuts
            // remove the ":00" endings: RA 5 h 35 m gives "05:35" and Dec -5° 23' gives "-05:23".
            // The Dec cut counts from the end, so it works whether pDecSign is "+", "-" or empty.
            SetPosition(pRAHrs, pRAMins, 0, pDecSign, pDecDegs, pDecMins, 0);
            raStr = raStr.Substring(0, 5);
            decStr = decStr.Substring(0, decStr.Length - 3);
        }
    }

    /// <summary>
    /// A comet's orbit from the user's CometEls.txt: each line is the Minor Planet Center's
    /// one-line comet orbit behind a 10-character sequence field, so the fields the caller cuts
    /// from the line are those of the orbit format shifted by ten columns.
    /// </summary>
    public class MPCcometList
    {
        /// <summary>
        /// The orbit fields are kept as the text cut from the line, unparsed; only SequenceNumber
        /// is a number.
        /// </summary>
        public int SequenceNumber { get; set; }
        public string OrbitType { get; set; }
        public string ProvisionalDesignation { get; set; }
        public string YearOfPerihelionPassage { get; set; }
        public string MonthOfPerihelionPassage { get; set; }
        public string DayOfPerihelionPassage { get; set; }
        public string PerihelionDistanceAU { get; set; }
        public string Eccentricity { get; set; }
        public string ArgumentOfPerihelionJ2000Degrees { get; set; }
        public string LongitudeOfAscendingNodeJ2000Degrees { get; set; }
        public string InclinationJ2000Degrees { get; set; }
        public string EpochYear { get; set; }
        public string DesignationAndName { get; set; }
        public string Reference { get; set; }
        /// <summary>Drawn on the charts: the user's file is the list of comets to show, so each is.</summary>
        public bool DisplayOnCharts { get; set; } = true;

        public MPCcometList(int pNo, string pPack, string pYear, string pHalfMon, string pOrbit1, string pOrbit2, string pPerih, string pTime, string pDist, string pPeri, string pArgPeri, string pNode, string pIncl, string pEcc, string pTrans, string pOpp, string pTransDist, string pOppDist, string pMotion, string pName)
        {
            SequenceNumber = pNo;
            OrbitType = pHalfMon;
            ProvisionalDesignation = pOrbit1;
            YearOfPerihelionPassage = pOrbit2;
            MonthOfPerihelionPassage = pPerih;
            DayOfPerihelionPassage = pTime;
            PerihelionDistanceAU = pDist;
            Eccentricity = pPeri;
            ArgumentOfPerihelionJ2000Degrees = pArgPeri;
            LongitudeOfAscendingNodeJ2000Degrees = pNode;
            InclinationJ2000Degrees = pIncl;
            EpochYear = pEcc;
            DesignationAndName = pMotion;
            Reference = pName;
        }
    }
}
