/*
 * Defines the base for every parameter DTO, whose identity is its TYP text, and a generic
 * container exposing a list of them.
 */
using System.Xml.Serialization;

namespace SelteTra.DTOs.ParametersDTOs
{
    public abstract class ParametersDTO<T> where T:ParameterDTO
    {
        public abstract System.Collections.Generic.List<T> ParametersList { get; set; }
    }

    public abstract class ParameterDTO
    {
        [XmlElement("TYP")]
        public string Type { get; set; }

        /// <summary>
        /// Returns Type as is, so the result is null when TYP was absent.
        /// </summary>
        public override string ToString()
        {
            return Type;
        }

        /// <summary>
        /// Compares only Type, ordinally and case-sensitively. Two DTOs of any subclasses with Type
        /// "A" are equal even if every other field differs, and two with null Type are equal too,
        /// which affects Contains, Distinct and dictionary keys.
        /// </summary>
        public override bool Equals(object obj)
        {
            if(obj==null || !(obj is ParameterDTO))
            {
                return false;
            }

            return string.Equals(Type, ((ParameterDTO)obj).Type);
        }

        /// <summary>
        /// A null Type hashes to 0, which matches Equals treating two null Types as equal.
        /// </summary>
        public override int GetHashCode()
        {
            return Type?.GetHashCode() ?? 0;
        }
    }
}
