/*
 * Abstract base giving each data array an air terminal function string, a units object of type T
 * and an airflow min/max string.
 */
using BraleTec.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace BraleTec.DTOs.DataArraysDTOs
{
    public abstract class DataArrayDTO<T>
        where T : UnitsDTO
    {
        /// <summary>
        /// Unnamed XmlElement attributes map each property to an element named exactly after it, so
        /// renaming one changes the XML.
        /// </summary>
        [XmlElement]
        public string airTerminalFunction { get; set; }

        [XmlElement]
        public T units { get; set; }

        [XmlElement]
        public string airflowMinMax { get; set; }
    }
}
