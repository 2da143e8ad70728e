/*
 * Abstract base for data points that holds the fields every variant shares and bases identity,
 * hashing and display on Type alone.
 */
using System;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataPointsDTOs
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

        /// <summary>
        /// Equality ignores every other field and the subclass, so two points with Type "X" but
        /// different AirFlow match; two null Types also match.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (obj is null || !(obj is DataPointDTO))
                return false;

            else
                return string.Equals(Type, ((DataPointDTO)obj).Type);
        }
      


        public override int GetHashCode()
        {
            // A null Type hashes to 0, consistent with null Types being equal.
            return Type?.GetHashCode() ?? 0;
        }
    }
}
