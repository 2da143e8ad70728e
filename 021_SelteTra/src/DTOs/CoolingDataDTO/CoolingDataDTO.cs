/*
 * Abstract generic container for cooling figures, each written as an XML element. The type
 * parameter selects which UnitsDTO subtype describes the units.
 */
using SelteTra.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace SelteTra.DTOs.CoolingDataDTO
{
    public abstract class CoolingDataDTO<T> where T : UnitsDTO
    {
        #region Propiedades

        [XmlElement]
        public T units { get; set; }

        /// <summary>
        /// The figures are stored as strings, so no parsing, range check or unit conversion happens
        /// here, and any text passes through as is.
        /// </summary>
        [XmlElement]
        public string thermalOutput { get; set; }

        [XmlElement]
        public string massFlow { get; set; }

        [XmlElement]
        public string pressureLoss { get; set; }

        [XmlElement]
        public string waterCapacity { get; set; }

        #endregion

        #region Constructor

        public CoolingDataDTO() { }
        #endregion
    }
}
