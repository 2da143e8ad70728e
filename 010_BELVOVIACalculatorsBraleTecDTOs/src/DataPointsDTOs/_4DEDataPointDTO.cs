/*
 * Adds an integer NW and strings for open damper, air jet, SSK and accessory; the leading
 * underscore lets the name begin with a digit.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class _4DEDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string AirJet { get; set; }
		[XmlElement]
		public string SSK { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
