/*
 * Adds an integer NW and string open damper, SAK and accessory selections to the fields inherited
 * from DataPointDTO.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class DQFDataPointDTO : DataPointDTO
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
