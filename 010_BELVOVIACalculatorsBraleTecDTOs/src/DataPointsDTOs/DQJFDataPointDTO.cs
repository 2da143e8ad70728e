/*
 * Adds an integer NW, a boolean Heat and strings for accessory, open damper, air jet, ceiling
 * influence and State to the base data point fields.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DQJFDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
		[XmlElement]
		public string OpenDamper { get;	set; }
		[XmlElement]
		public string AirJet { get; set; }
		[XmlElement]
		public bool Heat { get; set; }
		[XmlElement]
		public string CeilingInfluence { get; set; }
		[XmlElement]
		public string State { get; set; }
	}
}
