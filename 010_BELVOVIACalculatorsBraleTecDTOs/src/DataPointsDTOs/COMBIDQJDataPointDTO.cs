/*
 * Adds an integer NW and string blade colour, faceplate colour, SAKC damper, SAKC rubber,
 * accessory and accessory text; these are the COMBIPILDataPointDTO members plus BladesColor, yet
 * Equals keeps the two types apart.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class COMBIDQJDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string BladesColor { get; set; }
		[XmlElement]
		public string FaceplateColor { get; set; }
		[XmlElement]
		public string SAKCDamper { get; set; }
		[XmlElement]
		public string SAKCRubber { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
		[XmlElement]
		public string AccesoryText { get; set; }
	}
}
