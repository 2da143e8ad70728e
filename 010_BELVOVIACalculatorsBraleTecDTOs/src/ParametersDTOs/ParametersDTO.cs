using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    /// <summary>
    /// Typed access to one table's rows; each subclass wires this to its own XML element name.
    /// </summary>
    public abstract class ParametersDTO<T> where T : ParameterDTO
    {
        public abstract List<T> ParametersList { get; set; }
    }

    /// <summary>
    /// Base row: the "TYP" element is the type code that identifies and compares rows.
    /// </summary>
    public abstract class ParameterDTO
    {
        [XmlElement("TYP")]
        public string Type { get; set; }

        /// <summary>
        /// Returns null when the row had no "TYP" element.
        /// </summary>
        public override string ToString()
        {
            return Type;
        }

        /// <summary>
        /// Rows are equal only when they have the same runtime class and the same type code; two
        /// rows with null codes are equal.
        /// </summary>
        public override bool Equals(object obj)
        {
            if (obj == null || !obj.GetType().Equals(GetType())) return false;
            return string.Equals(Type, ((ParameterDTO)obj).Type);
        }

        /// <summary>
        /// A null Type, as in rows without a "TYP", hashes to 0, consistent with Equals.
        /// </summary>
        public override int GetHashCode()
        {
            return Type?.GetHashCode() ?? 0;
        }
    }
}
