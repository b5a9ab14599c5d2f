/*
 * Holds rows of sky catalogue data: bright stars, Caldwell objects, chart stars, cities,
 * constellations and objects within a constellation. Each is a class of get/set properties filled
 * by its constructor. Most constructors take a position in one form and derive the other. Bright
 * stars and Caldwell entries turn hour, minute and second parts into both padded text and a
 * decimal value through HmsToDecimal, while chart stars and cities start from decimals and use
 * DecimalToHMS to build the text. Each class that converts keeps its own Calculatiions instance,
 * no state is shared between objects, and no setter recomputes a derived field.
 */
using System;
using EvroRio;

namespace astro
{
#region Brightest stars in sky
	/// <summary>
	/// One bright star with both magnitudes, spectral type and position. Text and decimal
	/// coordinates are set together only in the constructor, so assigning ra or dec afterwards
	/// leaves raStr and decStr showing the old position.
	/// </summary>
	public class BrightestStarsList
	{
		/// <summary>
		/// Used by the constructor alone; each star object creates its own.
		/// </summary>
		readonly Calculatiions calc = new Calculatiions();
		private string _name;
		public string name
		{
			get => _name;
			set => _name = value;
		}
		private string _constCode;
		public string ConstCode
		{
			get => _constCode;
			set => _constCode = value;
		}
		private double _visMag;
		public double magV
		{
			get => _visMag;
			set => _visMag = value;
		}
		private double _absMag;
		public double magAbs
		{
			get => _absMag;
			set => _absMag = value;
		}
		private string _designation;
		/// <summary>
		/// Holds the star letter passed to the constructor, kept in the field named _designation.
		/// </summary>
		public string letter
		{
			get => _designation;
			set => _designation = value;
		}
		private string _spectralType;
		public string spectralType
		{
			get => _spectralType;
			set => _spectralType = value;
		}
		private string _notes;
		public string notes
		{
			get => _notes;
			set => _notes = value;
		}
		private string _raStr;
		public string raStr
		{
			get => _raStr;
			set => _raStr = value;
		}
		private string _decStr;
		public string decStr
		{
			get => _decStr;
			set => _decStr = value;
		}
		private double _dec;
		public double dec
		{
			get => _dec;
			set => _dec = value;
		}
		private double _RA;
		public double ra
		{
			get => _RA;
			set => _RA = value;
		}
		
		/// <summary>
		/// Right ascension arrives as hours, minutes and seconds, and declination as a sign string
		/// plus unsigned degree, minute and second parts; each becomes both text and a decimal.
		/// </summary>
		public BrightestStarsList(string pname, string pconstCode, double pVisualMag, double pAbsMag, string pStarLetter, string pspectralType, string pnotes, int praHrs, int praMins, double praSecs, string pdecSign, int pdecDegs, int pdecMins, double pdecSecs)
		{
			// Intialise
			name = pname;
			ConstCode = pconstCode;
			// Visual and absolute magnitudes are stored to two decimals.
			magV = Math.Round(pVisualMag, 2);
			magAbs = Math.Round(pAbsMag, 2); ;
			spectralType = pspectralType;
			letter = pStarLetter;
			notes = pnotes;
			// Seconds are formatted with "00", so fractional seconds round to a whole number in
			// the text while the decimal value keeps them.
			raStr = praHrs.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + praMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + praSecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			// The sign text is placed in front unchanged. Example: sign "+", 7 degrees, 24 minutes
			// and 25.4 seconds give "+07:24:25".
			decStr = pdecSign + pdecDegs.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + pdecMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + pdecSecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			ra = calc.HmsToDecimal(praHrs, praMins, praSecs);
			// Degrees are converted as unsigned and the sign applied afterwards, so a declination
			// such as minus 0 degrees 30 minutes keeps its sign: it becomes -0.5.
			dec = calc.HmsToDecimal(pdecDegs, pdecMins, pdecSecs);
			// Only the exact text "-" negates; "+", an empty string or any other text leaves the
			// declination positive.
			if (pdecSign == "-") {
				dec = -dec;
			}
		}
		
	}
#endregion

#region Caldwell list
	/// <summary>
	/// One Caldwell catalogue entry. Distance and size are kept as free text, and the catalogue
	/// cross reference is held both as a prefix and number and as the joined ngcStr.
	/// </summary>
	public class CaldwellList
	{
		private int _nbr;
		public int nbr
		{
			get => _nbr;
			set => _nbr = value;
		}
		private string _type;
		public string type
		{
			get => _type;
			set => _type = value;
		}
		private string _name;
		public string name
		{
			get => _name;
			set => _name = value;
		}
		private string _constCode;
		public string constCode
		{
			get => _constCode;
			set => _constCode = value;
		}

		private double _magnitude;
		public double magV
		{
			get => _magnitude;
			set => _magnitude = value;
		}
		
		private string _raStr;
		public string raStr
		{
			get => _raStr;
			set => _raStr = value;
		}
		private string _decStr;
		public string decStr
		{
			get => _decStr;
			set => _decStr = value;
		}
		private double _dec;
		public double dec
		{
			get => _dec;
			set => _dec = value;
		}
		private double _ra;
		public double ra
		{
			get => _ra;
			set => _ra = value;
		}
		private string _dist;
		public string dist
		{
			get => _dist;
			set => _dist = value;
		}
		private string _howBig;
		public string size
		{
			get => _howBig;
			set => _howBig = value;
		}
		private string _description;
		public string notes
		{
			get => _description;
			set => _description = value;
		}
		/// <summary>
		/// ngcStr is built from this number and ngcIc in the constructor only, so changing either
		/// later does not update it.
		/// </summary>
		private int _ngcICnbr;
		public int ngcICnbr
		{
			get => _ngcICnbr;
			set => _ngcICnbr = value;
		}
		private string _ngc_ic;
		public string ngcIc
		{
			get => _ngc_ic;
			set => _ngc_ic = value;
		}
		private string _ngcStr;
		public string ngcStr
		{
			get => _ngcStr;
			set => _ngcStr = value;
		}

		readonly Calculatiions calc = new Calculatiions();
		
		public CaldwellList(int pnbr, string ptype, string pName, string pconstCode, double pmagnitude, int praHrs, int praMins, double praSecs, string pdecSign, int pdecDegs, int pdecMins, double pdecSecs, string pdist, string phowBig, string pDescription, int pngcICnbr, string pngcIc)
		{
			// Intialise
			nbr = pnbr;
			type = ptype;
			name = pName;
			constCode = pconstCode;
			// Caldwell magnitudes are kept to one decimal, unlike the two used for bright stars.
			magV = Math.Round(pmagnitude, 1);
			dist = pdist;
			size = phowBig;
			notes = pDescription;
			ngcICnbr = pngcICnbr;
			ngcIc = pngcIc;
			// Catalogue prefix and number joined without a space.
			ngcStr = pngcIc + pngcICnbr.ToString(System.Globalization.CultureInfo.InvariantCulture);
			raStr = praHrs.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + praMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + praSecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			decStr = pdecSign + pdecDegs.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + pdecMins.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + pdecSecs.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			ra = calc.HmsToDecimal(praHrs, praMins, praSecs);
			// Same sign handling as BrightestStarsList: the conversion sees unsigned parts and
			// only "-" makes dec negative.
			dec = calc.HmsToDecimal(pdecDegs, pdecMins, pdecSecs);
			if (pdecSign == "-") {
				dec = -dec;
			}
		}
	}
	#endregion
		
	 #region  Bayer star list
	/// <summary>
	/// One chart star keyed by id and SAO number. Unlike the two classes above, positions arrive as
	/// decimals and the text is derived from them.
	/// </summary>
	public class ChartStarsList
	{
		readonly Calculatiions calc = new Calculatiions();
		
		private string _id;
		public string id
		{
			get => _id;
			set => _id = value;
		}
		private double _vmag;
		public double vmag
		{
			get => _vmag;
			set => _vmag = value;
		}
		private string _spectralType;
		public string spectralType
		{
			get => _spectralType;
			set => _spectralType = value;
		}
		private double _ra;
		public double ra
		{
			get => _ra;
			set => _ra = value;
		}
		private double _dec;
		public double dec
		{
			get => _dec;
			set => _dec = value;
		}
		private string _saoNbr;
		public string saoNbr
		{
			get => _saoNbr;
			set => _saoNbr = value;
		}
		private string _notes;
		public string notes
		{
			get => _notes;
			set => _notes = value;
		}
		private string _starName;
		public string starName
		{
			get => _starName;
			set => _starName = value;
		}
		private string _raStr;
		public string raStr
		{
			get => _raStr;
			set => _raStr = value;
		}
		private string _decStr;
		public string decStr
		{
			get => _decStr;
			set => _decStr = value;
		}
		
		
		/// <summary>
		/// ra is stored in degrees as given; only the text is built from hours. The six locals
		/// start at zero and are filled through ref by DecimalToHMS.
		/// </summary>
		public ChartStarsList(string pid, double pvmag, string pSpectralType, double pra, double pdec, string pSaoNbr, string pnotes, string pStarName)
		{
			int hr = 0;
			int min = 0;
			double sec = 0;
			int deg = 0;
			int amin = 0;
			double asec = 0;
			
			id = pid;
			vmag = pvmag;
			spectralType = pSpectralType;
			ra = pra;
			dec = pdec;
			saoNbr = pSaoNbr;
			notes = pnotes;
			starName = pStarName;
			// Right ascension arrives in degrees and is divided by 15 to give hours. Example: 90
			// degrees gives 6 hours, shown as 06:00:00.
			calc.DecimalToHMS(ra / 15d, ref hr, ref min, ref sec);
			// Declination is passed in degrees with no scaling, so its degree part may carry the
			// sign.
			calc.DecimalToHMS(dec, ref deg, ref amin, ref asec);
			raStr = hr.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + min.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + sec.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			// Math.Abs drops any sign in deg, so the single sign added below is not doubled.
			decStr = Math.Abs(deg).ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + amin.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + ":" + asec.ToString("00", System.Globalization.CultureInfo.InvariantCulture);
			// The sign is taken from the declination itself, so values between -1 and 0 degrees
			// keep their minus.
			if (dec >= 0d) {
				decStr = "+" + decStr;
			} else {
				decStr = "-" + decStr;
			}
			
		}
		
	}
	#endregion

	#region  Cities list
	/// <summary>
	/// One city with a country and position. Longitude and latitude are stored as doubles behind
	/// text properties, and longitudeStr and latitudeStr hold degree, minute and second text built
	/// once in the constructor.
	/// </summary>
	public class cityList
	{
		private string _country;
		public string country
		{
			get => _country;
			set => _country = value;
		}
		private string _city;
		public string city
		{
			get => _city;
			set => _city = value;
		}
		private double _longitude;
		/// <summary>
		/// Coordinates are held as doubles but exposed as invariant culture text, so grids show the
		/// same decimal point on every locale.
		/// </summary>
		public string longitude
		{
			get => _longitude.ToString(System.Globalization.CultureInfo.InvariantCulture);
			set => _longitude = Convert.ToDouble(value, System.Globalization.CultureInfo.InvariantCulture);
		}
		private double _latitude;
		public string latitude
		{
			get => _latitude.ToString(System.Globalization.CultureInfo.InvariantCulture);
			set => _latitude = Convert.ToDouble(value, System.Globalization.CultureInfo.InvariantCulture);
		}
		private string _longitudeStr;
		public string longitudeStr
		{
			get => _longitudeStr;
			set => _longitudeStr = value;
		}
		private string _latitudeStr;
		public string latitudeStr
		{
			get => _latitudeStr;
			set => _latitudeStr = value;
		}

		

		readonly Calculatiions calc = new Calculatiions();
		public cityList(string pcountry, string pcity, double plongitude, double platitude)
		{
			int deg = 0;
			int min = 0;
			double sec = 0;
			
			
			country = pcountry;
			city = pcity;
			// Assigned through the text setters, so each double is written as invariant text and
			// parsed straight back into the field.
			longitude = plongitude.ToString(System.Globalization.CultureInfo.InvariantCulture);
			latitude = platitude.ToString(System.Globalization.CultureInfo.InvariantCulture);
			
			// deg, min and sec are overwritten by each call, so the longitude text must be built
			// before the latitude call reuses them.
			calc.DecimalToHMS(plongitude, ref deg, ref min, ref sec);
			// The format pads longitude to three digits and latitude to two, always with an
			// explicit sign.
			longitudeStr = (plongitude < 0d ? "-" : "+") + Math.Abs(deg).ToString("000", System.Globalization.CultureInfo.InvariantCulture) + globalConsts.gDeg + " " + min.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + "\' " + sec.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + "\"";
			calc.DecimalToHMS(platitude, ref deg, ref min, ref sec);
			// The sign comes from platitude, not deg, so a latitude between -1 and 0 still shows a
			// minus.
			latitudeStr = (platitude < 0d ? "-" : "+") + Math.Abs(deg).ToString("00", System.Globalization.CultureInfo.InvariantCulture) + globalConsts.gDeg + " " + min.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + "\' " + sec.ToString("00", System.Globalization.CultureInfo.InvariantCulture) + "\"";
		}
		
	}
	#endregion

	#region  Constellation general
	/// <summary>
	/// General facts about one constellation: code, name, midpoint and whether it spans 0 hours of
	/// right ascension. It also has text fields for first magnitude stars and for Messier and
	/// Caldwell objects, plus an area in square degrees.
	/// </summary>
	public class ConstellationList
	{
		private string _name;
		public string name
		{
			get => _name;
			set => _name = value;
		}
		private string _code;
		public string ConstCode
		{
			get => _code;
			set => _code = value;
		}
		/// <summary>
		/// Text flag telling whether the constellation crosses right ascension 0 hours, where its
		/// midpoint cannot be a simple average.
		/// </summary>
		private string _spanRA0hrYN;
		/// <summary>
		/// Kept as text, not bool, so any test on it depends on the exact value given to the
		/// constructor.
		/// </summary>
		public string spanRa0hrYn
		{
			get => _spanRA0hrYN;
			set => _spanRA0hrYN = value;
		}
		private double _RAMidPoint;
		/// <summary>
		/// Midpoints are stored exactly as passed; no conversion happens here, so their units are
		/// whatever the caller supplies.
		/// </summary>
		public double raMidPoint
		{
			get => _RAMidPoint;
			set => _RAMidPoint = value;
		}
		private double _decMidPoint;
		public double decMidPoint
		{
			get => _decMidPoint;
			set => _decMidPoint = value;
		}
		private string _firstMagStars;
		public string firstMagStars
		{
			get => _firstMagStars;
			set => _firstMagStars = value;
		}

		private int _areaSqDegrees;
		public int areaSqDegrees
		{
			get => _areaSqDegrees;
			set => _areaSqDegrees = value;
		}
		private string _messierObjects;
		public string messierObjects
		{
			get => _messierObjects;
			set => _messierObjects = value;
		}
		private string _caldwellObjects;
		public string caldwellObjects
		{
			get => _caldwellObjects;
			set => _caldwellObjects = value;
		}
		
		/// <summary>
		/// Star, area and object lists are not set here and stay null until assigned.
		/// </summary>
		public ConstellationList(string pname, string pcode, string pspanRA0hrYn, double RAMidPoint, double pDecMidPoint)
		{
			ConstCode = pcode;
			name = pname;
			spanRa0hrYn = pspanRA0hrYn;
			raMidPoint = RAMidPoint;
			decMidPoint = pDecMidPoint;

		}
		
	}

	#endregion
 
	#region  Constellation objects
	/// <summary>
	/// One object listed under a constellation, with its source catalogue and number. Magnitude and
	/// number are text here, unlike the numeric fields in the other classes, so they keep whatever
	/// form the source uses.
	/// </summary>
	public class ConstObjectList
	{
		private string _source;
		public string source
		{
			get => _source;
			set => _source = value;
		}
		private string _nbr;
		public string nbr
		{
			get => _nbr;
			set => _nbr = value;
		}
		private string _type;
		public string type
		{
			get => _type;
			set => _type = value;
		}
		private string _magnitude;
		public string magV
		{
			get => _magnitude;
			set => _magnitude = value;
		}
		private string _raStr;
		public string raStr
		{
			get => _raStr;
			set => _raStr = value;
		}
		private string _decStr;
		public string decStr
		{
			get => _decStr;
			set => _decStr = value;
		}
		private string _notes;
		public string notes
		{
			get => _notes;
			set => _notes = value;
		}
		private double _RA;
		public double ra
		{
			get => _RA;
			set => _RA = value;
		}
		private double _dec;
		public double dec
		{
			get => _dec;
			set => _dec = value;
		}
		/// <summary>
		/// All values, including both text and decimal coordinates, are taken as given with no
		/// conversion, so callers must keep them in step.
		/// </summary>
		public ConstObjectList(string psource, string pnbr, string ptype, string pmagnitude, double pRA, double pDec, string pRAStr, string pDecStr, string pnotes)
		{
			source = psource;
			nbr = pnbr;
			type = ptype;
			magV = pmagnitude;
			notes = pnotes;
			raStr = pRAStr;
			decStr = pDecStr;
			ra = pRA;
			dec = pDec;
		}
		
	}

	#endregion
}
