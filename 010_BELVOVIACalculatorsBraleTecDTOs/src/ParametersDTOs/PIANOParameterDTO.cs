/*
 * Describes one flat PIANO parameter record of 54 string properties, each bound by XmlSerializer
 * to the child element named in its attribute. Nothing is parsed, defaulted or checked: values
 * stay as the XML text, and a missing element leaves its property null. The class has no XmlRoot,
 * so when it is serialized on its own the root element takes the class name. Many element names
 * coincide with fields on the PIANO Dimensiones, SentidoAire and Baterias rows.
 */
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    public class PIANOParameterDTO : ParameterDTO
    {
        [XmlElement("CODE")]
        public string CODE { get; set; }

        // Verstärkungen Links
        [XmlElement("LK")]
        public string LK { get; set; }
        [XmlElement("LS")]
        public string LS { get; set; }

        // Abmessungen Bekleidung
        [XmlElement("B")]
        public string B { get; set; }
        /// <summary>
        /// B, H, BK, HK, NWS, NWM, NWL, EXTT and PPZ carry the same element names as on
        /// PIANODimensionDTO rows.
        /// </summary>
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

        /// <summary>
        /// LRZ and LRA use the same element names as PIANOSentidoAireDTO rows.
        /// </summary>
        [XmlElement("LRZ")]
        public string LRZ { get; set; }
        [XmlElement("LRA")]
        public string LRA { get; set; }

        [XmlElement("EXTT")]
        public string EXTT { get; set; }


        [XmlElement("PPX")]
        public string PPX { get; set; }
        [XmlElement("PPZ")]
        public string PPZ { get; set; }

        // Abmessungen Doppelwand
        [XmlElement("DPYDS")]
        public string DPYDS { get; set; }
        /// <summary>
        /// PIANODimensionDTO rows have one DPY element; here DPYDS and DPYFD are two independent
        /// elements, so neither is filled from a plain DPY.
        /// </summary>
        [XmlElement("DPYFD")]
        public string DPYFD { get; set; }
        [XmlElement("DPX")]
        public string DPX { get; set; }
        [XmlElement("DPZ")]
        public string DPZ { get; set; }

        // Ventilatorsysteme
        // Leistung
        [XmlElement("LXA")]
        public string LXA { get; set; }
        [XmlElement("LXB")]
        public string LXB { get; set; }
        [XmlElement("LYA")]
        public string LYA { get; set; }
        [XmlElement("LYB")]
        public string LYB { get; set; }

        // Volumenströme
        [XmlElement("VXA")]
        public string VXA { get; set; }
        [XmlElement("VXB")]
        public string VXB { get; set; }

        // Pausengebläse
        [XmlElement("PTX")]
        public string PTX { get; set; }
        [XmlElement("PTZ")]
        public string PTZ { get; set; }

        // Druckverluste
        [XmlElement("CTX")]
        public string CTX { get; set; }
        [XmlElement("CTZ")]
        public string CTZ { get; set; }

        [XmlElement("PPTX")]
        public string PPTX { get; set; }


        // Regulationen
        [XmlElement("LRK")]
        public string LRK { get; set; }
        [XmlElement("LRS")]
        public string LRS { get; set; }

        [XmlElement("DPTX")]
        public string DPTX { get; set; }

        [XmlElement("PYA")]
        public string PYA { get; set; }
        [XmlElement("PYB")]
        public string PYB { get; set; }

        // Ventilatorsysteme
        [XmlElement("LCTX")]
        public string LCTX { get; set; }

        [XmlElement("DCCX")]
        public string DCCX { get; set; }

        [XmlElement("VDPX")]
        public string VDPX { get; set; }

        // Tabelle_X_Strahlwand 
        [XmlElement("PAZ")]
        public string PAZ { get; set; }
        // Tabelle_X_Strangkanal
        [XmlElement("VPPX")]
        public string VPPX { get; set; }
        [XmlElement("PEX")]
        public string PEX { get; set; }

        /// <summary>
        /// PIANOSentidoAireDTO rows carry a single CSA; this class keeps CSADS and CSAFD apart, and
        /// an element named just CSA would bind to neither.
        /// </summary>
        [XmlElement("CSADS")]
        public string CSADS { get; set; }
        [XmlElement("CSAFD")]
        public string CSAFD { get; set; }
        [XmlElement("RPR")]
        public string RPR { get; set; }
        /// <summary>
        /// These four RCS-prefixed names differ from the RCS and RCSC elements on
        /// PIANORegulacionDTO, so those elements do not bind here.
        /// </summary>
        [XmlElement("RCSCOMP")]
        public string RCSCOMP { get; set; }
        [XmlElement("RCSSEPA")]
        public string RCSSEPA { get; set; }
        [XmlElement("RCSCCOMP")]
        public string RCSCCOMP { get; set; }
        [XmlElement("RCSCSEPA")]
        public string RCSCSEPA { get; set; }

        /// <summary>
        /// BH, HH, HA and HB match PIANOBateriaDTO element names; that row type has one LH where
        /// this class has LHP and LHG.
        /// </summary>
        [XmlElement("BH")]
        public string BH { get; set; }
        [XmlElement("HH")]
        public string HH { get; set; }
        [XmlElement("LHP")]
        public string LHP { get; set; }
        [XmlElement("LHG")]
        public string LHG { get; set; }
        [XmlElement("HA")]
        public string HA { get; set; }
        [XmlElement("HB")]
        public string HB { get; set; }

    }
}
