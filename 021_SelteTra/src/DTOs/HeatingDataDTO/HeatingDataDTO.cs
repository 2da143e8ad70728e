/*
 * Generic base for heating data: units is typed T, limited to UnitsDTO subclasses, while the four
 * measurements stay strings. Each XmlElement has no name, so each element is named after its
 * property, such as thermalOutput.
 */
using SelteTra.DTOs.UnitsDTOs;
using System.Xml.Serialization;

namespace SelteTra.DTOs.HeatingDataDTO
{

    public abstract class HeatingDataDTO<T> where T:UnitsDTO
    {
        [XmlElement]
        public T units { get; set; }
        [XmlElement]
        public string thermalOutput { get; set; }
        [XmlElement]
        public string massFlow { get; set; }
        [XmlElement]
        public string pressureLoss { get; set; }
        [XmlElement]
        public string waterCapacity { get; set; }
    }
}
