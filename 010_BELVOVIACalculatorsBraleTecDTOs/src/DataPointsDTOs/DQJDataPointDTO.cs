/*
 * Adds an integer NW, string open damper, ceiling influence, air jet and accessory options, and a
 * Heat flag; as a bool, Heat's element must hold an XML boolean to deserialize.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DQJDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string CeilingInfluence { get; set; }
		[XmlElement]
		public string AirJet { get; set; }
		[XmlElement]
		public bool Heat { get;	set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
