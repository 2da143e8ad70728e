/*
 * Reads tbl_PIANO_Dimensiones rows from a dataroot XML document into PIANODimensionDTO objects,
 * one per element in document order. Each row pairs an Aislamiento and a Tamaño value with a set
 * of dimension and plate fields, all kept as strings. ParametersXML feeds the serializer and
 * ParametersList serves the generic base, both over one field.
 */
using BELVOVIA.Calculators.Enums;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class PIANODimensionesDTO : ParametersDTO<PIANODimensionDTO>
    {
        [XmlElement("tbl_PIANO_Dimensiones", typeof(PIANODimensionDTO))]
        public List<PIANODimensionDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// Assigning a new list through either property replaces what both return.
        /// </summary>
        private List<PIANODimensionDTO> _ParametersList;

        public override List<PIANODimensionDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }

    }

    public class PIANODimensionDTO : ParameterDTO
    {
        [XmlElement("Aislamiento")]
        public string Aislamiento { get; set; }

        // Dimensionen
        [XmlElement("Tamaño")]
        public string Tamaño { get; set; }

        /// <summary>
        /// Every element name from here on also exists on PIANOParameterDTO except DPY, for which
        /// that class has DPYDS and DPYFD; Aislamiento and Tamaño have no counterpart there.
        /// </summary>
        [XmlElement("B")]
        public string B { get; set; }
        [XmlElement("H")]
        public string H { get; set; }
        [XmlElement("BK")]
        public string BK { get; set; }
        [XmlElement("HK")]
        public string HK { get; set; }

        // Anschlussplattenverstärkung
        [XmlElement("NWS")]
        public string NWS { get; set; }
        [XmlElement("NWM")]
        public string NWM { get; set; }
        [XmlElement("NWL")]
        public string NWL { get; set; }

        [XmlElement("EXTT")]
        public string EXTT { get; set; }

        [XmlElement("PPZ")]
        public string PPZ { get; set; }

        // Abmessungen Doppelwand
        [XmlElement("DPY")]
        public string DPY { get; set; }
        [XmlElement("DPX")]
        public string DPX { get; set; }
        [XmlElement("DPZ")]
        public string DPZ { get; set; }

        [XmlElement("VDPX")]
        public string VDPX { get; set; }

        [XmlElement("PEX")]
        public string PEX { get; set; }

        [XmlElement("PAZ")]
        public string PAZ { get; set; }
    }
}
