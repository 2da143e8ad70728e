/*
 * Base for the data point classes: it carries Type, Model, air throw, air flow, pressure loss and
 * sound level, and bases ToString, Equals and GetHashCode on Type alone.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
{
	public abstract class DataPointDTO
	{
		[XmlElement]
		public string Type { get; set; }
		[XmlElement]
		public string Model { get; set; }
		[XmlElement]
		public string AirThrow { get; set; }
		[XmlElement]
		public int AirFlow { get; set; }
		[XmlElement]
		public int PressureLoss { get; set; }
		[XmlElement]
		public int SoundLevel { get; set; }

		public override string ToString()
		{
			return Type;
		}

		public override bool Equals(object obj)
		{
			// Exact runtime types must match, so a subclass never equals a sibling class even when
			// both have the same Type.
			if(obj == null || !obj.GetType().Equals(GetType())) { return false; }
			return string.Equals(Type, ((DataPointDTO) obj).Type);
		}

		public override int GetHashCode()
		{
			// A null Type hashes to 0, matching Equals, where two null Types compare equal.
			return Type?.GetHashCode() ?? 0;
		}
	}
}
