/*
 * Adds an integer NW and string faceplate colour, SAKC damper, SAKC rubber and accessory fields,
 * with the accessory's text carried separately in AccesoryText.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class COMBIPILDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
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
