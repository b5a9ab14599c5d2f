/*
 * Holds a snapshot of a chart object for the previous/back buttons: its catalogue type,
 * identifiers, size, magnitude, constellation, description and coordinates. copyFromCurrentObject
 * fills it from the shared currentDSOobject, and copyFromLastObject copies another snapshot field
 * by field. Both methods take the title from the caller rather than from the source.
 */
using System;
using System.Reflection;
using EvroRio;
using static astro.DSODataForPlotting;

namespace astro
{
	// Store current object state for lastObject previous/back buttons
public class lastObject
	{
		public AWBDALLib.ChartObjectsDataSets.CatalogueType objType;
		public string NGCorIC;
		public string nbr;
		public string chartObjectType;
		public string size;
		public string mag;
		public string constCode;
		public string constFullName;
		public string description;
		public string raStr;
		public string decStr;
		public double raDouble;
		public double decDouble;
		public string objectTitle;
		
		/// <summary>
		/// Only objType is set here; the other fields stay null or zero until one of the copy
		/// methods runs.
		/// </summary>
		public lastObject()
		{
			try {
				objType = AWBDALLib.ChartObjectsDataSets.CatalogueType.eUnknownCatalogue;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		public void copyFromCurrentObject(string pObjectTitle)
		{
			try {
				objType = currentDSOobject.chartCatalogueType;
				nbr = currentDSOobject.nbr;
				chartObjectType = currentDSOobject.chartObjectType;
				size = currentDSOobject.size;
				mag = currentDSOobject.mag;
				constCode = currentDSOobject.constCode;
				constFullName = currentDSOobject.constFullName;
				// The current object's fullDescription is what gets stored as description.
				description = currentDSOobject.fullDescription;
				raStr = currentDSOobject.raStr;
				decStr = currentDSOobject.decStr;
				raDouble = currentDSOobject.raDouble;
				decDouble = currentDSOobject.decDouble;
				objectTitle = pObjectTitle;
				NGCorIC = currentDSOobject.NGCorIC;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}

		/// <summary>
		/// A null pLastObject throws on the first read, before any field changes, and the error is
		/// reported through AwbMsg.MsgFatal.
		/// </summary>
		public void copyFromLastObject(lastObject pLastObject, string pObjectTitle)
		{
			try {
				objType = pLastObject.objType;
				nbr = pLastObject.nbr;
				chartObjectType = pLastObject.chartObjectType;
				size = pLastObject.size;
				mag = pLastObject.mag;
				constCode = pLastObject.constCode;
				constFullName = pLastObject.constFullName;
				description = pLastObject.description;
				raStr = pLastObject.raStr;
				decStr = pLastObject.decStr;
				raDouble = pLastObject.raDouble;
				decDouble = pLastObject.decDouble;
				objectTitle = pObjectTitle;
				NGCorIC = pLastObject.NGCorIC;
			}
			catch (Exception ex) {
				AwbMsg.MsgFatal(ex.Message, MethodBase.GetCurrentMethod().Name);
			}
		}
	}
}
