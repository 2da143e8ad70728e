/*
 * Carries the same five extra members as BSKRPRDataPointDTO but is a distinct type, so Equals
 * never matches an instance of one class with an instance of the other.
 */
using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	[Serializable]
	[XmlRoot("DataPoint")]
	public class BSKRPREUDataPointDTO : DataPointDTO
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
