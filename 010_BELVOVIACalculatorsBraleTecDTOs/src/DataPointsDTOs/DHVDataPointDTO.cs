/*
 * Adds an integer NW and string open damper, SAK and accessory fields, each written as an element
 * named like its property.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DHVDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string SAK { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
