/*
 * Adds integer L and H plus string air class, open damper, diffuser, accessory and accessory text
 * fields to DataPointDTO, each written as an XML element named after its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class AUDIXDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int L { get; set; }
		[XmlElement]
		public int H { get; set; }
		[XmlElement]
		public string AirClass { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string Diffuser { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
		[XmlElement]
		public string AccesoryText { get; set; }
	}
}
