/*
 * Controls one ASCOM telescope through a single static driver connection held in gASCOMScopeConn,
 * which Connect creates and the other telescope methods use, either after an isConnected check or
 * inside a catch that reports the failure. Slew requests, whether from a catalogue object picked
 * in a find form or from typed RA and Dec, end in slewToRaDec. That method checks mount
 * capabilities and state, computes the target's altitude from the system clock and location,
 * gathers warnings, asks for confirmation and then follows the asynchronous slew in a progress
 * form. Sync, position polling, tracking, unpark and site updates are short guarded calls on the
 * same connection, and most exceptions are caught and shown through AwbMsg dialogs, so callers see
 * bool, default or placeholder results. Selection results are written to the shared
 * currentDSOobject and scopeTargetObject records, which GetCurrObjectName and syncCoordinates read
 * back.
 */
using ASCOM.Tools;
using AWBDALLib;
using ObneFen;
using EvroRio;
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Globalization;
using System.Reflection;

namespace astro
{
    /// <summary>
    /// Static, so all callers share one connection and one set of helper objects; there is no
    /// per-instance state.
    /// </summary>
    public static class ASCOMscopeCtl
    {

        // Interface to the telescope via ASCOM
        public static ASCOM.Com.DriverAccess.Telescope? gASCOMScopeConn = null;

        public static ASCOM.Tools.Utilities util = new ASCOM.Tools.Utilities();
        /// <summary>
        /// Converter used only by slewToRaDec to turn the target RA and Dec into altitude and
        /// azimuth for the current location and system time.
        /// </summary>
        private static readonly RADecToAltAzType radec = new RADecToAltAzType();
        /// <summary>
        /// Used by GetUserSelectedDSO to fill the formatted raStr and decStr of the current object
        /// from the form's numeric RA and Dec.
        /// </summary>
        private static readonly XMLHelper xmlh = new XMLHelper();

        /// <summary>
        /// Snapshot of mount state built by getPositionFromASCOM. RADbl is in hours and DecDbl,
        /// AltDbl and AzDbl in degrees, as ASCOM reports them. Each string holds the sexagesimal
        /// form of its number, or ASCOMERR with the number left at 0.0 when that group could not be
        /// read. The four flags fall back to false when their property cannot be read.
        /// </summary>
        public struct ScopePosition
        {
            public string RAStr;
            public string DecStr;
            public string AltStr;
            public string AzStr;
            public double AltDbl;
            public double AzDbl;
            public double RADbl;
            public double DecDbl;
            public bool AtHome;
            public bool Parked;
            public bool Tracking;
            public bool Slewing;
        }

        /// <summary>
        /// Creates a driver for the given ASCOM name, sets Connected in the object initializer,
        /// then reads Connected back so the result reflects what the driver reports rather than
        /// what was requested. An initializer assigns to the field only after it finishes, so a
        /// failure in the constructor or the Connected setter leaves gASCOMScopeConn at its
        /// previous value; the error goes to a fatal dialog and false is returned.
        /// </summary>
        public static bool Connect(string pScopeASCOMName)
        {
            try
            {
                gASCOMScopeConn = new ASCOM.Com.DriverAccess.Telescope(pScopeASCOMName)
                {
                    Connected = true
                };
                return gASCOMScopeConn.Connected;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal("ASCOM connection failed: " + Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                return false;
            }
        }

        /// <summary>
        /// Disconnects and disposes the driver but leaves the field pointing at the disposed
        /// object, so later callers depend on isConnected treating any exception from reading
        /// Connected as not connected. If the field is still null, the null-forgiving operator does
        /// not prevent the NullReferenceException; it is caught, reported and false is returned.
        /// </summary>
        public static bool DisConnect()
        {
            try
            {
                gASCOMScopeConn!.Connected = false;
                gASCOMScopeConn!.Dispose();
                return true;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal("ASCOM disconnect failed: " + Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                return false;
            }
        }

        /// <summary>
        /// Refuses to sync a parked or non-tracking mount with an information dialog and false;
        /// these checks come before SyncToCoordinates so the driver is not asked to sync in those
        /// states. pRA must already be in hours and pDec in degrees, as they are passed to the
        /// driver unchanged.
        /// </summary>
        public static bool SyncScopeToRADec(double pRA, double pDec)
        {
            try
            {
                if (gASCOMScopeConn!.AtPark)
                {
                    AwbMsg.MsgOK("ASCOM reports scope is at park - sync not possible.");
                    return false;
                }
                if (!gASCOMScopeConn!.Tracking)
                {
                    AwbMsg.MsgOK("ASCOM reports scope is not tracking - sync not possible.");
                    return false;
                }
                gASCOMScopeConn!.SyncToCoordinates(pRA, pDec);
                return true;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                return false;
            }
        }

        /// <summary>
        /// Reads the mount's current RA in hours and Dec in degrees into the caller's variables. On
        /// any failure both are set to 0.0 and false is returned, so callers must check the result
        /// before trusting a zero.
        /// </summary>
        public static bool GetRADec(ref double pRAHrs, ref double pDec)
        {
            try
            {
                pRAHrs = gASCOMScopeConn!.RightAscension;
                pDec = gASCOMScopeConn!.Declination;
                return true;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                pRAHrs = 0.0;
                pDec = 0.0;
                return false;
            }
        }

        /// <summary>
        /// Asks the user to confirm enabling ASCOM control. Any answer other than Yes turns the
        /// setting off through globalSettings; Yes leaves the setting as it is, so enabling it is
        /// up to the caller. If anything throws, No is returned without a dialog.
        /// </summary>
        public static DialogResult ASCOMwarning()
        {
            try
            {
                DialogResult tDialogResult = AwbMsg.MsgYesNo("WARNING: You have requested the ASCOM based telescope connection and control features to be enabled.\r\n\r\nPlease note that when you installed this software you accepted the license terms.\r\n\r\nClick Yes to enable ASCOM features, otherwise click No and the ASCOM control feature will remain disabled.");
                if (tDialogResult != DialogResult.Yes)
                {
                    globalSettings.setASCOMenabled(false);
                }
                return tDialogResult;
            }
            catch (Exception)
            {
                return DialogResult.No;
            }
        }

        /// <summary>
        /// Lets the user pick a catalogue object in the find form run in GOTO mode and makes it the
        /// current object. On success the shared currentDSOobject is overwritten, pObj receives the
        /// display name, and the object is copied into LastObjectSelected for later syncs. pObj is
        /// left untouched on every path that returns false.
        /// </summary>
        public static bool GetUserSelectedDSO(ref string pObj)
        {
            try
            {
                if (!isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected");
                    return false;
                }
                bool nObjFound = false;
                _ = GetDateTimeLocation.GetCurrentDateTimeLatLong(DateTime.Now, DateTime.Now);
                using FrmChartFindOrGotoObj myForm = new()
                {
                    CallingMode = "GOTO",
                    findIncludeConstellations = false
                };
                _ = myForm.ShowDialog();
                // An empty constellation code is taken to mean the form returned no object, and
                // the method falls through to return false.
                if (!string.IsNullOrEmpty(myForm.findObjectConst))
                {
                    ChartObjectsDataSets.CatalogueType tCatType = ChartObjectsDataSets.CatalogueType.None;
                    // Only these six type strings are accepted; any other string shows a fatal
                    // dialog, leaves nObjFound false and returns false without changing
                    // currentDSOobject.
                    switch (myForm.findObjecttype)
                    {
                        case "Messier":
                            tCatType = ChartObjectsDataSets.CatalogueType.Messier;
                            nObjFound = true;
                            break;
                        case "Caldwell":
                            tCatType = ChartObjectsDataSets.CatalogueType.Caldwell;
                            nObjFound = true;
                            break;
                        // NGC and IC both map to NGC_IC; NGCorIC tells GetCurrObjectName which
                        // name to give.
                        case "NGC":
                            tCatType = ChartObjectsDataSets.CatalogueType.NGC_IC;
                            currentDSOobject.NGCorIC = "N";
                            nObjFound = true;
                            break;
                        case "IC":
                            tCatType = ChartObjectsDataSets.CatalogueType.NGC_IC;
                            currentDSOobject.NGCorIC = "I";
                            nObjFound = true;
                            break;
                        case "Star Name":
                            tCatType = ChartObjectsDataSets.CatalogueType.StarName;
                            nObjFound = true;
                            break;
                        case "Quasar":
                            tCatType = ChartObjectsDataSets.CatalogueType.Quasar;
                            nObjFound = true;
                            break;
                        default:
                            AwbMsg.MsgFatal("Invalid object type to goto", MethodBase.GetCurrentMethod()!.Name);
                            break;
                    }
                    if (nObjFound)
                    {
                        // Overwrites the shared object field by field; commonName,
                        // chartObjectType, size, mag and fullDescription are cleared because the
                        // form supplies only number, constellation and coordinates, and the
                        // chained assignment clears both chartObjectType and size.
                        currentDSOobject.chartCatalogueType = tCatType;
                        currentDSOobject.nbr = myForm.findObjectNbr;
                        currentDSOobject.commonName = "";
                        currentDSOobject.chartObjectType = currentDSOobject.size = "";
                        currentDSOobject.mag = "";
                        currentDSOobject.constCode = myForm.findObjectConst.ToUpper();
                        currentDSOobject.raDouble = myForm.findObjectRA;
                        currentDSOobject.decDouble = myForm.findObjectDec;
                        currentDSOobject.fullDescription = "";
                        xmlh.setRADecStrValues(myForm.findObjectRA, myForm.findObjectDec, ref currentDSOobject.raStr, ref currentDSOobject.decStr);
                        // The name must be built after chartCatalogueType, NGCorIC and nbr are
                        // set, since GetCurrObjectName reads them from currentDSOobject; for
                        // example type NGC_IC with NGCorIC "I" and nbr 1396 gives "IC 1396".
                        pObj = GetCurrObjectName();

                        scopeTargetObject.LastObjectSelected.copyFromCurrentObject(pObj);

                        return true;
                    }
                }
                return false;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                return false;
            }
        }

        /// <summary>
        /// Builds a display name from the shared currentDSOobject, usually a catalogue prefix plus
        /// its number, so Messier with nbr 31 gives "Messier 31". StarName returns the number field
        /// alone and FavDSO returns fullDescription; Moon and MeteorShower ignore the number. None,
        /// and any catalogue type without a case here, yields "No current object".
        /// </summary>
        public static string GetCurrObjectName()
        {
            string sObjName = "No current object";
            if (currentDSOobject.chartCatalogueType != ChartObjectsDataSets.CatalogueType.None)
            {
                switch (currentDSOobject.chartCatalogueType)
                {
                    case ChartObjectsDataSets.CatalogueType.Caldwell:
                        sObjName = "Caldwell " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.Messier:
                        sObjName = "Messier " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.Herschel_400:
                        sObjName = "Herschel " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.NGC_IC:
                        if (currentDSOobject.NGCorIC == "N")
                        {
                            sObjName = "NGC " + currentDSOobject.nbr;
                        }
                        else
                        {
                            sObjName = "IC " + currentDSOobject.nbr;
                        }
                        break;
                    case ChartObjectsDataSets.CatalogueType.NGC:
                        sObjName = "NGC " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.Planets:
                        sObjName = "Planet " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.StarName:
                        sObjName = currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.Moon:
                        sObjName = "Moon";
                        break;
                    case ChartObjectsDataSets.CatalogueType.HIP_Sun:
                        sObjName = "G2V star HIP " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.ObservationList:
                        sObjName = "Observation list object " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.FavDSO:
                        sObjName = currentDSOobject.fullDescription;
                        break;
                    case ChartObjectsDataSets.CatalogueType.Quasar:
                        sObjName = "Quasar " + currentDSOobject.nbr;
                        break;
                    case ChartObjectsDataSets.CatalogueType.MeteorShower:
                        sObjName = "Meteor Shower";
                        break;
                }
            }
            return sObjName;
        }

        /// <summary>
        /// Shows the RA/Dec entry form and, if the user confirmed, slews to the entered coordinates
        /// with the current local date and time. A failed or cancelled slew clears the type of
        /// LastObjectSlewedTo, so syncCoordinates then asks for a slew instead of using an old
        /// target; a successful slew leaves that record unchanged here.
        /// </summary>
        public static void GetAndSlewToUserEnteredRADec()
        {
            try
            {
                if (!isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected");
                    return;
                }
                using frmGetRADec tGetRADecForm = new();
                tGetRADecForm.Text = "Slew to RA and Dec";
                _ = tGetRADecForm.ShowDialog();
                // mOK is false when the form was closed without confirming, in which case nothing
                // is slewed.
                if (tGetRADecForm.mOK)
                {
                    // The date and time strings use the invariant culture so the separators are
                    // always "/" and ":", matching the exact dd/MM/yyyy HH:mm:ss pattern that
                    // slewToRaDec parses for its clock comparison.
                    if (!slewToRaDec("Entered RA and Dec", tGetRADecForm.mReturnRA, tGetRADecForm.mReturnDec, DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)))
                    {
                        scopeTargetObject.LastObjectSlewedTo.objType = ChartObjectsDataSets.CatalogueType.None;
                    }
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Polls the mount into a ScopePosition whose strings start at ASCOMERR, numbers at 0.0 and
        /// flags at false. A disconnected scope returns those defaults without any dialog, and each
        /// group of properties is read in its own try so a driver that lacks one property still
        /// reports the rest. Only an exception outside the inner blocks shows a fatal dialog.
        /// </summary>
        public static ScopePosition getPositionFromASCOM()
        {
            ScopePosition tScopePositionData = new()
            {
                DecStr = ASCOMERR,
                RAStr = ASCOMERR,
                AltStr = ASCOMERR,
                AzStr = ASCOMERR,
                AltDbl = 0.0,
                AzDbl = 0.0,
                RADbl = 0.0,
                DecDbl = 0.0
            };
            try
            {
                if (!isConnected())
                {
                    return tScopePositionData;
                }
                //RA/Dec
                try
                {
                    // Each group of reads has its own try block, so one unsupported property does
                    // not blank the others. A failure in the coordinate group resets all four
                    // coordinate pairs before Alt/Az is read; one in the Alt/Az group resets only
                    // Alt/Az.
                    tScopePositionData.RADbl = gASCOMScopeConn!.RightAscension;
                    tScopePositionData.DecDbl = gASCOMScopeConn!.Declination;
                    tScopePositionData.DecStr = Utilities.DegreesToDMS(gASCOMScopeConn!.Declination);
                    tScopePositionData.RAStr = Utilities.HoursToHMS(gASCOMScopeConn!.RightAscension);
                }
                catch (Exception)
                {
                    tScopePositionData.DecStr = ASCOMERR;
                    tScopePositionData.RAStr = ASCOMERR;
                    tScopePositionData.AltStr = ASCOMERR;
                    tScopePositionData.AzStr = ASCOMERR;
                    tScopePositionData.AltDbl = 0.0;
                    tScopePositionData.AzDbl = 0.0;
                    tScopePositionData.RADbl = 0.0;
                    tScopePositionData.DecDbl = 0.0;
                }
                //Alt/Az
                try
                {
                    tScopePositionData.AltDbl = gASCOMScopeConn!.Altitude;
                    tScopePositionData.AzDbl = gASCOMScopeConn!.Azimuth;
                    tScopePositionData.AltStr = Utilities.DegreesToDMS(gASCOMScopeConn!.Altitude);
                    tScopePositionData.AzStr = Utilities.DegreesToDMS(gASCOMScopeConn!.Azimuth);
                }
                catch (Exception)
                {
                    tScopePositionData.AltStr = ASCOMERR;
                    tScopePositionData.AzStr = ASCOMERR;
                    tScopePositionData.AltDbl = 0.0;
                    tScopePositionData.AzDbl = 0.0;
                }
                //Parked
                try
                {
                    // A flag that cannot be read becomes false, so a false Parked, Tracking,
                    // AtHome or Slewing can mean either that the state is off or that the driver
                    // did not answer.
                    tScopePositionData.Parked = gASCOMScopeConn!.AtPark;
                }
                catch (Exception)
                {
                    tScopePositionData.Parked = false;
                }
                //Tracking
                try
                {
                    tScopePositionData.Tracking = gASCOMScopeConn!.Tracking;
                }
                catch (Exception)
                {
                    tScopePositionData.Tracking = false;
                }
                //AtHome
                try
                {
                    tScopePositionData.AtHome = gASCOMScopeConn!.AtHome;
                }
                catch (Exception)
                {
                    tScopePositionData.AtHome = false;
                }
                //Slewing
                try
                {
                    tScopePositionData.Slewing = gASCOMScopeConn!.Slewing;
                }
                catch (Exception)
                {
                    tScopePositionData.Slewing = false;
                }
                return tScopePositionData;
            }
            catch (Exception Ex)
            {
                // Strings go back to ASCOMERR and flags to false, while the numeric fields keep
                // whatever was already stored.
                tScopePositionData.DecStr = ASCOMERR;
                tScopePositionData.RAStr = ASCOMERR;
                tScopePositionData.AltStr = ASCOMERR;
                tScopePositionData.AzStr = ASCOMERR;
                tScopePositionData.AtHome = false;
                tScopePositionData.Parked = false;
                tScopePositionData.Tracking = false;
                tScopePositionData.Slewing = false;
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                return tScopePositionData;
            }
        }

        /// <summary>
        /// Runs the whole guarded slew: capability and state checks, a horizon stop, a Sun
        /// confirmation, optional clock and altitude warnings, a confirmation form, the
        /// asynchronous slew with a progress form, and optionally a plate-solve form. Refusals and
        /// cancellations before the slew show a dialog and return false; true means the slew was
        /// started and the progress form closed without an abort. pTargetRA is in hours and
        /// pTargetDec in degrees. The two date and time strings feed only the clock comparison and
        /// must match dd/MM/yyyy and HH:mm:ss.
        /// </summary>
        public static bool slewToRaDec(string pObjectName, double pTargetRA, double pTargetDec, string pLocalDateddMMyyyy, string pLocalTimeHHmmss)
        {
            try
            {
                string tConfirmWarnings = "";
                if (!isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected");
                    return false;
                }
                // CanSlew and CanSlewAsync are each required; the slew below is started with
                // SlewToTargetAsync.
                if (!gASCOMScopeConn!.CanSlew)
                {
                    AwbMsg.MsgOK("The ASCOM driver for your mount does not support slewing to RA and Dec co-ordinates.");
                    return false;
                }
                if (!gASCOMScopeConn!.CanSlewAsync)
                {
                    AwbMsg.MsgOK("The ASCOM driver for your mount does not support asynchronous slewing to RA and Dec co-ordinates.");
                    return false;
                }
                // A parked or non-tracking mount is refused here rather than unparked or started;
                // unpark and TrackingON are separate calls.
                if (gASCOMScopeConn!.AtPark)
                {
                    AwbMsg.MsgOK("Your scope must not be parked to perform a slew.");
                    return false;
                }
                if (!gASCOMScopeConn!.Tracking)
                {
                    AwbMsg.MsgOK("Your scope must be tracking to perform a slew.");
                    return false;
                }
                // Altitude is computed from the system clock and stored location, not from the
                // chart date and time passed in, so the horizon stop and altitude warning reflect
                // the sky at the moment of the request.
                GetDateTimeLocation.CurrDateTimeLatLong currentLLTime = GetDateTimeLocation.GetCurrentDateTimeLatLong(DateTime.Now, DateTime.Now);
                RADecToAltAzType.RADecResult raDecCoordsAsAltAz = radec.RADecToAltAz(pTargetRA, pTargetDec, currentLLTime.longitudeDegrees, currentLLTime.latitudeRads, currentLLTime.localDay, currentLLTime.localMonth, currentLLTime.localYear, currentLLTime.localTime, currentLLTime.daylightSaving, currentLLTime.timeZoneHrs);
                // With ASCOMZeroAltStop set, any negative altitude stops the slew; for example an
                // altitude of -12.4 is shown as -12 degrees and false is returned.
                if ((raDecCoordsAsAltAz.Alt < 0.0) & globalSettings.ASCOMZeroAltStop)
                {
                    AwbMsg.MsgOK("The object is below the horizon based upon your system date and time (" + Math.Round(raDecCoordsAsAltAz.Alt).ToString(CultureInfo.InvariantCulture) + " degrees).", "Warning");
                    return false;
                }
                // The comparison is case-insensitive through ToUpper and matches only the exact
                // names SUN or STAR SUN; && skips the question for any other name.
                if (((pObjectName.ToUpper() == "STAR SUN") | (pObjectName.ToUpper() == "SUN")) && (AwbMsg.MsgYesNo("WARNING: Viewing the Sun will permanently blind you without correct filtration.\r\n\r\nDo you want to slew to the Sun?") != DialogResult.Yes))
                {
                    AwbMsg.MsgOK("Slew cancelled.");
                    return false;
                }
                //Check local chart time and ASCOM UTC time are synchronised
                if (globalSettings.ASCOMChartDtmComparisonWarning)
                {
                    // Any exception in this block, whether UTCDate is unsupported or the chart
                    // date strings fail to parse or convert, shows the same UTCDate notice before
                    // any warning text is built, and the slew continues.
                    try
                    {
                        DateTime tASCOMUTCDate = gASCOMScopeConn!.UTCDate;
                        DateTime tComputerUTCDate = DateTime.UtcNow;
                        TimeZoneInfo tChartTZInfo = globalSettings.UserTZInfo;
                        string tChartLocalDateTime = pLocalDateddMMyyyy + " " + pLocalTimeHHmmss;
                        // The chart time is parsed as a local time in the user's configured time
                        // zone and converted to UTC, so all three clocks are compared in UTC.
                        DateTime tChartLocalDate = DateTime.ParseExact(tChartLocalDateTime, "dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture);
                        _ = tChartTZInfo.BaseUtcOffset;
                        DateTime tChartUTCDate = TimeZoneInfo.ConvertTimeToUtc(tChartLocalDate, tChartTZInfo);
                        // A clock counts as out of step when it is more than five minutes either
                        // side of the ASCOM UTC time; with ASCOM at 22:00:00, a system time of
                        // 22:05:30 triggers the warning while 22:04:59 does not, and exactly five
                        // minutes does not since the tests are strict.
                        if ((tComputerUTCDate > tASCOMUTCDate.AddMinutes(5.0)) | (tComputerUTCDate < tASCOMUTCDate.AddMinutes(-5.0)))
                        {
                            tConfirmWarnings = "The ASCOM UTC date and time differs from your system UTC date and time by more than five minutes.\r\n\r\nASCOM  UTC: " + tASCOMUTCDate.ToLongDateString() + " " + tASCOMUTCDate.ToLongTimeString() + "\r\nSystem UTC: " + tComputerUTCDate.ToLongDateString() + " " + tComputerUTCDate.ToLongTimeString();
                        }
                        if ((tChartUTCDate > tASCOMUTCDate.AddMinutes(5.0)) | (tChartUTCDate < tASCOMUTCDate.AddMinutes(-5.0)))
                        {
                            // When both the system and chart clocks are off, the combined message
                            // replaces the system-only one rather than being appended to it.
                            if (tConfirmWarnings.Length > 0)
                            {
                                tConfirmWarnings = "The ASCOM UTC date and time differs from your system and chart UTC date and time by more than five minutes.\r\n\r\nASCOM  UTC : " + tASCOMUTCDate.ToLongDateString() + " " + tASCOMUTCDate.ToLongTimeString() + "\r\nSystem UTC: " + tComputerUTCDate.ToLongDateString() + " " + tComputerUTCDate.ToLongTimeString() + "\r\nChart  UTC: " + tChartUTCDate.ToLongDateString() + " " + tChartUTCDate.ToLongTimeString();
                            }
                            else
                            {
                                tConfirmWarnings = "The ASCOM UTC date and time differs from your chart UTC date and time by more than five minutes.\r\n\r\nASCOM UTC: " + tASCOMUTCDate.ToLongDateString() + " " + tASCOMUTCDate.ToLongTimeString() + "\r\nChart UTC: " + tChartUTCDate.ToLongDateString() + " " + tChartUTCDate.ToLongTimeString();
                            }
                        }
                        // The explanation is added once after either clock warning, so it follows
                        // whichever message was chosen.
                        if (tConfirmWarnings.Length > 0)
                        {
                            tConfirmWarnings += "\r\n\r\nAs ASCOM uses its UTC date and time for co-ordinate calculations the altitude and azimuth information displayed by ASCOM may differ from that displayed on the star charts.\r\n\r\nTo avoid this ensure that your system, ASCOM and chart date and times are synchronised closer together.";
                        }
                    }
                    catch (Exception)
                    {
                        AwbMsg.MsgOK("Your ASCOM driver does not support UTCDate(), hence no check can be performed to see if ASCOM, your device, and the chart date and time match. The altitude and azimuth information displayed by ASCOM may differ from that displayed on the star charts.", "Warning");
                    }
                }
                //Altitude warning
                if (globalSettings.ASCOMAltWarning)
                {
                    // The warning fires at or below the configured threshold; with a threshold of
                    // 20, an altitude of 12.3 adds a line reporting 12 degrees, separated by a
                    // blank line from any clock warning already present.
                    if (raDecCoordsAsAltAz.Alt <= globalSettings.ASCOMmountSlewAltitudeWarningDegrees)
                    {
                        if (tConfirmWarnings.Length > 0)
                        {
                            tConfirmWarnings += "\r\n\r\n";
                        }
                        tConfirmWarnings = tConfirmWarnings + "The altitude of this object based upon your system date and time is " + Convert.ToInt32(raDecCoordsAsAltAz.Alt).ToString(CultureInfo.InvariantCulture) + " degrees which is below your warning altitude of " + globalSettings.ASCOMmountSlewAltitudeWarningDegrees.ToString(CultureInfo.InvariantCulture) + " degrees.";
                    }
                }
                // Both trailing additions are made only when at least one warning exists; the
                // warnings are shown before the confirmation form.
                if (tConfirmWarnings.Length > 0)
                {
                    tConfirmWarnings += "\r\n\r\nYou may configure this warning via the ASCOM tab on the Setup->Preferences screen.";
                }
                if (tConfirmWarnings.Length > 0)
                {
                    tConfirmWarnings += "\r\n\r\n";
                    AwbMsg.MsgOK(tConfirmWarnings, "Warning");
                }
                //pop-up confirmation form with blind checkbox
                int tConfirmed = 0;
                using (astro.PL.Utils.FrmSlewConfirmationMsg frmSlewConfirmDialog = new())
                {
                    frmSlewConfirmDialog.mTargetRA = pTargetRA;
                    frmSlewConfirmDialog.mTargetDec = pTargetDec;
                    frmSlewConfirmDialog.mTargetAlt = raDecCoordsAsAltAz.Alt;
                    frmSlewConfirmDialog.mTargetAz = raDecCoordsAsAltAz.Az;
                    frmSlewConfirmDialog.mHeaderText = "Slew to " + pObjectName;
                    frmSlewConfirmDialog.ShowDialog();
                    tConfirmed = frmSlewConfirmDialog.mButtonClicked;
                }
                // The starting position is read before the targets are set so the progress form
                // can measure from where the mount was; if that read fails, the start is 0.0 hours
                // and 0.0 degrees.
                if (tConfirmed == 1 | tConfirmed == 2)
                {
                    // Grab scope Start Ra and Dec
                    ScopePosition tScopePositionData = getPositionFromASCOM();
                    //Perform Slew.
                    gASCOMScopeConn!.TargetRightAscension = pTargetRA;
                    // Both targets are set before SlewToTargetAsync, which starts the move and
                    // returns at once; the progress form below is what waits for the slew and
                    // offers the abort.
                    gASCOMScopeConn!.TargetDeclination = pTargetDec;
                    gASCOMScopeConn!.SlewToTargetAsync();
                    bool tSlewAborted = false;
                    // Track the slew rate on screen, and let the user abort.
                    using (FrmSlewInProgress frmSlewTrackerDialog = new())
                    {
                        frmSlewTrackerDialog.mStartRA = tScopePositionData.RADbl;
                        frmSlewTrackerDialog.mStartDec = tScopePositionData.DecDbl;
                        frmSlewTrackerDialog.mTargetRA = pTargetRA;
                        frmSlewTrackerDialog.mTargetDec = pTargetDec;
                        frmSlewTrackerDialog.mSlewAborted = false;
                        frmSlewTrackerDialog.ShowDialog();
                        tSlewAborted = frmSlewTrackerDialog.mSlewAborted;
                    }
                    // An abort returns false without a dialog here and skips the plate-solve form.
                    if (tSlewAborted)
                    {
                        return false;
                    }
                    //open plate solve window.
                    if (tConfirmed == 2)
                    {
                        using (astro.PL.Utils.FrmPlateSolveTarget frmPlateSolveDialog = new())
                        {
                            frmPlateSolveDialog.mTargetRA = pTargetRA;
                            frmPlateSolveDialog.mTargetDec = pTargetDec;
                            frmPlateSolveDialog.ShowDialog();
                        }
                    }
                    return true;
                }
                else
                {
                    AwbMsg.MsgOK("Slew cancelled");
                    return false;
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
                // On an exception the slewed-to record is cleared so a later sync does not use a
                // target the mount may not have reached.
                scopeTargetObject.LastObjectSlewedTo.objType = ChartObjectsDataSets.CatalogueType.None;
                return false;
            }
        }

        /// <summary>
        /// Sends AbortSlew only when connected, otherwise shows a not-connected dialog; driver
        /// errors go to a fatal dialog.
        /// </summary>
        public static void abortSlew()
        {
            try
            {
                if (isConnected())
                {
                    gASCOMScopeConn!.AbortSlew();
                }
                else
                {
                    AwbMsg.MsgOK("Scope is not connected");
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Turns tracking on, silently doing nothing when the scope is not connected; slewToRaDec,
        /// SyncScopeToRADec and syncCoordinates all refuse a non-tracking mount, so this call is
        /// what lets them proceed.
        /// </summary>
        public static void TrackingON()
        {
            try
            {
                if (isConnected())
                {
                    gASCOMScopeConn!.Tracking = true;
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Unparks only when the driver reports CanUnpark; a disconnected scope is silently
        /// ignored.
        /// </summary>
        public static void unpark()
        {
            try
            {
                if (isConnected())
                {
                    if (gASCOMScopeConn!.CanUnpark)
                    {
                        gASCOMScopeConn!.Unpark();
                    }
                    else
                    {
                        AwbMsg.MsgOK("The ASCOM driver does not support the unpark() function");
                    }
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        public const double gSiderialRate = 0.004178;
        /// <summary>
        /// Placeholder written into ScopePosition strings when the mount is disconnected or a read
        /// fails.
        /// </summary>
        public const string ASCOMERR = "NA";
        public static ASCOM.Com.DriverAccess.TrackingRates? trackingRates = null;

        /// <summary>
        /// Syncs the mount to a remembered object after the user confirms it is pointed there.
        /// pSelectedObject only chooses which hint is shown when the record's type is None. The
        /// three mount checks all run before the abort test, so the user may see up to three
        /// refusal dialogs in a row.
        /// </summary>
        public static void syncCoordinates(lastObject pSelectedOrSlewedToObject, bool pSelectedObject)
        {
            try
            {
                string tObj = "";
                if (!isConnected())
                {
                    AwbMsg.MsgOK("Scope is not connected");
                    return;
                }
                bool tCanSync = false;
                bool tAtPark = true;
                bool tTracking = false;
                bool tAbortSync = false;
                // A CanSync value that cannot be read is treated as false, so a driver that does
                // not answer is refused; the finally shows the dialog in either case.
                try
                {
                    tCanSync = gASCOMScopeConn!.CanSync;
                }
                catch (Exception)
                {
                    tCanSync = false;
                }
                finally
                {
                    if (!tCanSync)
                    {
                        AwbMsg.MsgOK("Cannot sync as ASCOM reports that this mount does not support the sync operation.");
                        tAbortSync = true;
                    }
                }
                // An AtPark read failure counts as parked, so an unanswered query also refuses the
                // sync.
                try
                {
                    tAtPark = gASCOMScopeConn!.AtPark;
                    if (!tAtPark)
                    {
                        tAtPark = false;
                    }
                    else
                    {
                        tAtPark = true;
                    }
                }
                catch (Exception)
                {
                    tAtPark = true;
                }
                finally
                {
                    if (tAtPark)
                    {
                        AwbMsg.MsgOK("Cannot sync as ASCOM reports that this mount is parked.");
                        tAbortSync = true;
                    }
                }
                // A Tracking read failure counts as not tracking and likewise refuses the sync.
                try
                {
                    tTracking = gASCOMScopeConn!.Tracking;
                }
                catch (Exception)
                {
                    tTracking = false;
                }
                finally
                {
                    if (!tTracking)
                    {
                        AwbMsg.MsgOK("Cannot sync as ASCOM reports that this mount is not tracking.");
                        tAbortSync = true;
                    }
                }
                if (tAbortSync)
                {
                    return;
                }
                // Names differ from GetCurrObjectName: NGC_IC is always shown as NGC, StarName
                // gets a Star prefix, and Constellation or any unlisted type leaves the name
                // empty, so the question then names only the coordinates.
                if (pSelectedOrSlewedToObject.objType != ChartObjectsDataSets.CatalogueType.None)
                {
                    switch (pSelectedOrSlewedToObject.objType)
                    {
                        case ChartObjectsDataSets.CatalogueType.Caldwell:
                            tObj = "Caldwell " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.Messier:
                            tObj = "Messier " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.NGC_IC:
                            tObj = "NGC " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.NGC:
                            tObj = "NGC " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.Planets:
                            tObj = "Planet " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.StarName:
                            tObj = "Star " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.Quasar:
                            tObj = "Quasar " + pSelectedOrSlewedToObject.nbr;
                            break;
                        case ChartObjectsDataSets.CatalogueType.Constellation:
                            break;
                    }
                    // The question shows the record's formatted raStr and decStr, while the sync
                    // uses its numeric raDouble and decDouble; the mount is synced only on Yes.
                    if (AwbMsg.MsgYesNo("Is telescope currently pointed at " + tObj + " (RA: " + pSelectedOrSlewedToObject.raStr + ", Dec: " + pSelectedOrSlewedToObject.decStr + ")?") == DialogResult.Yes)
                    {
                        gASCOMScopeConn!.SyncToCoordinates(pSelectedOrSlewedToObject.raDouble, pSelectedOrSlewedToObject.decDouble);
                        AwbMsg.MsgOK("Sync to " + tObj + " completed.");
                    }
                    else
                    {
                        AwbMsg.MsgOK("Sync cancelled");
                    }
                }
                else if (pSelectedObject)
                {
                    AwbMsg.MsgOK("Select to an object before attempting a sync");
                }
                else
                {
                    AwbMsg.MsgOK("Slew to an object before attempting a sync");
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Draws a telescope marker centred on pX, pY. pType 1 draws a cross whose arms reach pSize
        /// from the centre, 2 adds a circle of size pSize, and 3 draws the cross with a 5-pixel gap
        /// around the centre plus circles of size 8 and pSize - 5; any other pType draws nothing.
        /// For pType 3 with pSize 20 at (100, 50), the horizontal segments run 80 to 95 and 105 to
        /// 120 and the vertical ones 30 to 45 and 55 to 70.
        /// </summary>
        public static void drawScopePosition(DrawGraphics pGraphics, int pX, int pY, int pType, int pSize, int pLineThick, Color pColour)
        {
            try
            { // Type is set to 1 for X+*    , 2 for X+* and circle, 3 for circle and circle
                if (pType == 1)
                {
                    pGraphics.AwbDrawLine(pX - pSize, pY, pX + pSize, pY, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawLine(pX, pY - pSize, pX, pY + pSize, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                }
                if (pType == 2)
                {
                    pGraphics.AwbDrawLine(pX - pSize, pY, pX + pSize, pY, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawLine(pX, pY - pSize, pX, pY + pSize, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawCircle(pX, pY, pSize, pColour, System.Drawing.Drawing2D.DashStyle.Solid, null);
                }
                if (pType == 3)
                {
                    pGraphics.AwbDrawLine(pX - pSize, pY, pX - 5, pY, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawLine(pX + 5, pY, pX + pSize, pY, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawLine(pX, pY - pSize, pX, pY - 5, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawLine(pX, pY + 5, pX, pY + pSize, pColour, pLineThick, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawCircle(pX, pY, 8, pColour, System.Drawing.Drawing2D.DashStyle.Solid, null);
                    pGraphics.AwbDrawCircle(pX, pY, pSize - 5, pColour, System.Drawing.Drawing2D.DashStyle.Solid, null);
                }

            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Reports whether a usable connection exists: false when the field is null, when the
        /// driver reports not connected, or when reading Connected throws for any reason. No dialog
        /// is shown, so callers decide what to tell the user.
        /// </summary>
        public static bool isConnected()
        {
            try
            {
                if (gASCOMScopeConn == null)
                {
                    //scope never connected, might be null after a disconnect
                    return false;
                }
                if (!gASCOMScopeConn!.Connected)
                {
                    return false;
                }
                else
                {
                    return gASCOMScopeConn!.Connected;
                }
            }
            catch (NullReferenceException )
            {
                return false;
                //handling if driver no longer has a reference
            }
            catch (Exception )
            {
                return false;
            }
            
        }

        /// <summary>
        /// The parameters come longitude first, while the driver is given latitude first; both are
        /// passed unchanged in degrees. A disconnected scope gets a dialog and no update.
        /// </summary>
        public static void UpdateASCOMSite(double pLongitude, double pLatitude)
        {
            try
            {
                if (isConnected())
                {
                    gASCOMScopeConn!.SiteLatitude = pLatitude;
                    gASCOMScopeConn!.SiteLongitude = pLongitude;
                }
                else
                {
                    AwbMsg.MsgOK("Scope is not connected");
                }
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
        }

        /// <summary>
        /// Returns the angular separation in degrees between two positions given as RA in hours and
        /// Dec in degrees, by the spherical law of cosines. The RA difference is multiplied by 15
        /// to turn hours into degrees, and the cosine is clamped to [-1, 1] because rounding can
        /// push it just outside, where Acos returns NaN. Equal RAs with Dec 10 and 40 give sin10
        /// sin40 + cos10 cos40 = cos 30, so 30 degrees. On an exception a fatal dialog is shown and
        /// 0.0 is returned.
        /// </summary>
        public static double distBetweenTwoRADec(double pRA1, double pDec1, double pRA2, double pDec2)
        {
            try
            {
                double tDistDiff = 0.0;
                Calculatiions calc = new();
                tDistDiff = (Math.Sin(calc.DegreesToRads(pDec1)) * Math.Sin(calc.DegreesToRads(pDec2))) + (Math.Cos(calc.DegreesToRads(pDec1)) * Math.Cos(calc.DegreesToRads(pDec2)) * Math.Cos(calc.DegreesToRads(15.0 * (pRA1 - pRA2))));//  (DEZ1)*SIN(DEZ2)+COS(DEZ1)*COS(DEZ2)*COS(15*(RA1-RA2))           
                tDistDiff = Math.Acos(Math.Max(-1.0, Math.Min(1.0, tDistDiff)));
                tDistDiff = calc.RadsToDegrees(tDistDiff);
                return tDistDiff;
            }
            catch (Exception Ex)
            {
                AwbMsg.MsgFatal(Ex.Message, MethodBase.GetCurrentMethod()!.Name);
            }
            return 0.0;
        }

    }
}
