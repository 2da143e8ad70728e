/*
 * Extends the base data point with an integer L and strings for open damper, blade, slot, slot
 * position, accessory and temperature; Temperature is held as text, not as a number.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class COMBIDSCDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int L { get; set; }
		[XmlElement]
		public string OpenDamper { get; set; }
		[XmlElement]
		public string Blade { get; set; }
		[XmlElement]
		public string Slot { get; set; }
		[XmlElement]
		public string SlotPosition { get; set; }
		[XmlElement]
		public string Accesory { get; set; }
		[XmlElement]
		public string Temperature { get; set; }
	}
}
