/*
 * Adds integer NW and L and strings ASG, EJECUTA and ACTUADOR to the base fields; each XML element
 * name matches its property name.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class BSKRPRDataPointDTO : DataPointDTO
	{
		[XmlElement]
		public int NW { get; set; }
		[XmlElement]
		public int L { get; set; }
		[XmlElement]
		public string ASG { get; set; }
		[XmlElement]
		public string EJECUTA { get; set; }
		[XmlElement]
		public string ACTUADOR { get; set; }
	}
}
