using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    /// <summary>
    /// Base for a limits file. Derived classes declare the row element so they can name it.
    /// </summary>
    public abstract class LimitsDTO<T> where T : LimitDTO
    {
        public abstract List<T> LimitsList { get; set; }
    }

    /// <summary>
    /// One row of a limits table: the model code and its air-flow range in m³/h. Min and Max stay
    /// text and are parsed where they are used.
    /// </summary>
    public abstract class LimitDTO
    {
        [XmlElement("TYP")]
        public string Type { get; set; }
        [XmlElement("MIN")]
        public string Min { get; set; }
        [XmlElement("MAX")]
        public string Max { get; set; }

        public override string ToString()
        {
            return Type;
        }
    }
}
