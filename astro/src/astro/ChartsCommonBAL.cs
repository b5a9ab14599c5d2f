/*
 * Builds the caption data for the display chart of the currently selected object, read from
 * currentDSOobject. The switch on its catalogue type picks an image type, a name prefix and
 * whether the magnitude and size text is kept. Caldwell, Messier, NGC/IC and singleObject entries
 * return an image, a name and magAndSize. Planets, stars, quasars, comets and the observation list
 * return only a name. Every other type returns a null image and two empty strings.
 */
using System;
using AWBDALLib;
using EvroRio;
using System.Drawing;
using static AWBDALLib.ChartObjectsDataSets;

namespace astro
{
    public sealed class ChartsCommonBAL
    {
        /// <summary>
        /// Get the current object's  image as an image object, its name and the magnitude and size values
        /// for our chart block.
        /// </summary>
        /// <returns> an image object with data to build AWBs display chart group box</returns>
        public static (Image, string, string) GetCurrentObjectImage()
        {
            // These defaults are what a case that assigns nothing returns: no image and empty
            // text.
            Image img = null;
            // retVal decides whether the image survives the check after the switch; only the cases
            // that set it true keep their image.
            bool retVal = false;
            string name = "";
            string magSize = "";
            try
            {
                switch (currentDSOobject.chartCatalogueType)
                {
                    case CatalogueType.caldwell:
                        img = objectImages.getImage(currentDSOobject.nbr, objectImages.imageType.caldwell);
                        // For example, nbr "31" with commonName "Andromeda Galaxy" gives "M 31:
                        // Andromeda Galaxy".
                        name = "C " + currentDSOobject.nbr + ": " + currentDSOobject.commonName;
                        magSize = currentDSOobject.magAndSize;
                        retVal = true;
                        break;
                    case CatalogueType.messier:
                        img = objectImages.getImage(currentDSOobject.nbr, objectImages.imageType.messier);
                        name = "M " + currentDSOobject.nbr + ": " + currentDSOobject.commonName;
                        magSize = currentDSOobject.magAndSize;
                        retVal = true;
                        break;
                    case CatalogueType.ngc:
                        // Only the exact string "N" selects NGC; any other value, null included,
                        // takes the IC branch.
                        if (currentDSOobject.NGCorIC == "N")
                        {
                            img = objectImages.getImage(currentDSOobject.nbr, objectImages.imageType.ngc);
                            // NGC and IC names carry no common name, unlike the Caldwell, Messier
                            // and singleObject captions.
                            name = "NGC " + currentDSOobject.nbr;
                            magSize = currentDSOobject.magAndSize;
                            retVal = true;
                        }
                        else
                        {
                            img = objectImages.getImage(currentDSOobject.nbr, objectImages.imageType.ic);
                            name = "IC " + currentDSOobject.nbr;
                            magSize = currentDSOobject.magAndSize;
                            retVal = true;
                        }

                        break;
                    // singleObject entries are looked up with the NGC image type and named with
                    // the NGC prefix.
                    case CatalogueType.singleObject:
                        img = objectImages.getImage(currentDSOobject.nbr, objectImages.imageType.ngc);
                        name = "NGC " + currentDSOobject.nbr + ": " + currentDSOobject.commonName;
                        magSize = currentDSOobject.magAndSize;
                        retVal = true;
                        break;
                    // These empty cases, nebulae and the default leave the defaults in place: null
                    // image and empty strings.
                    case CatalogueType.GCclusters:
                        break;
                    case CatalogueType.GAclusters:
                        break;
                    case CatalogueType.PNGplanetary:
                        break;
                    // The planet name uses nbr as given, while the image lookup upper-cases it;
                    // magSize stays empty.
                    case CatalogueType.SOLARsystem:
                        img = objectImages.getImage(currentDSOobject.nbr.ToUpper(), objectImages.imageType.planet);
                        name = "Planet " + currentDSOobject.nbr;
                        retVal = false;
                        break;
                    case CatalogueType.DSstars:
                        name = "Star " + currentDSOobject.nbr;
                        retVal = false;
                        break;
                    case CatalogueType.Quasars:
                        name = "Quasar " + currentDSOobject.nbr;
                        retVal = false;
                        break;
                    case CatalogueType.obsList:
                        name = "Observation list";
                        retVal = false;
                        break;
                    case CatalogueType.nebulae:
                        break;
                    case CatalogueType.COMETS:
                        // Comets are named from fullDescription rather than nbr.
                        name = "Comet " + currentDSOobject.fullDescription;
                        retVal = false;
                        break;
                    default:
                        break;
                }

                // Watch out everybody return null
                if (retVal == false)
                {
                    img = null;
                    return (img, name, magSize);
                }
                else
                    return (img, name, magSize);
            }
            catch (Exception ex)
            {
                // The failure is reported under this method's name, and the caller gets a null
                // image and empty strings.
                AwbMsg.MsgFatal(ex.Message, System.Reflection.MethodBase.GetCurrentMethod().Name);
                return (null, string.Empty, string.Empty); // Should never happen
            }
        }

    }
}
