/*
 * Adds an integer NW and string air jet and accessory selections to the base data point; it has no
 * damper field.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DQJARDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public string AirJet { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
	}
}
