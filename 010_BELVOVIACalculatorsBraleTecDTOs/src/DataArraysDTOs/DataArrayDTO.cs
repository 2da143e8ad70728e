/*
 * Base for the data arrays: three fields, each an XML element named exactly like its property,
 * with units of type T constrained to UnitsDTO.
 */
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs{
    public abstract class DataArrayDTO<T> where T: UnitsDTO{
        [XmlElement]
        public string airTerminalFunction { get; set; }

        [XmlElement]
        public T units { get; set; }
        [XmlElement]
        public string airflowMinMax { get; set; }
    }
}
