/*
 * Air-side block of a water unit's export, generic over its units type. Every series subclass here
 * fixes that type to AirUnitsDTO, whose default codes the exporters pair with the airflow and
 * soundLevel values.
 */
using SelteTra.DTOs.UnitsDTOs;
using System;
using System.Xml.Serialization;

namespace SelteTra.DTOs.VentilationDataDTO
{
    /// <summary>
    /// Air side of a water unit: air flow and sound power level, as text, with their units.
    /// </summary>
    public abstract class VentilationDataDTO<T> where T : UnitsDTO
    {
        /// <summary>
        /// The exporters assign a new AirUnitsDTO to each export, so its default codes are what
        /// gets written.
        /// </summary>
        [XmlElement]
        public T units { get; set; }
        [XmlElement]
        public string airflow { get; set; }
        /// <summary>
        /// Kept as text so the exporters decide the formatting; they pass invariant-culture
        /// strings.
        /// </summary>
        [XmlElement]
        public string soundLevel { get; set; }
    }

    [Serializable]
    public class AQSVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class CNVAVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class CNVVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class CSLVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class CTTVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class D601VentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
    [Serializable]
    public class NBSVentilationDataDTO : VentilationDataDTO<AirUnitsDTO> { }
}
