using System;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs
{
    /// <summary>
    /// Base for all calculation results; identity comes from Type alone, so outcomes with different
    /// numbers still compare equal.
    /// </summary>
    public abstract class OutcomeDTO
    {
        #region Properties

        /// <summary>
        /// Type is never written to or read from XML, so a deserialised outcome has Type null.
        /// </summary>
        [XmlIgnore]
        public string Type { get; set; }

        [XmlElement]
        public int AirFlow { get; set; }

        [XmlElement]
        public int PressureLoss { get; set; }

        #endregion

        public override string ToString()
        {
            return Type;
        }

        /// <summary>
        /// Two outcomes are equal only if their runtime classes match and their Type strings match.
        /// </summary>
        public override bool Equals(object obj)
        {
            // If the object is null or not of the same type, return false
            if (obj == null || !(obj.GetType().Equals(this.GetType())))
            {
                return false;
            }

            // Cast the object to OutcomeDTO class
            OutcomeDTO other = (OutcomeDTO)obj;

            // Compare the Type property
            return string.Equals(this.Type, other.Type);
        }

        /// <summary>
        /// Must stay consistent with Equals, which compares only Type.
        /// </summary>
        public override int GetHashCode()
        {
            return Type == null ? 0 : Type.GetHashCode();
        }
    }
}
