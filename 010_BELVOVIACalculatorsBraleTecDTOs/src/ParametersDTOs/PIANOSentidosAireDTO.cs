/*
 * Turns the tbl_PIANO_SentidoAire rows of a dataroot XML document into PIANOSentidoAireDTO
 * objects, kept in document order. Each row holds Aislamiento, ModoTrabajo, Tamaño and Ejecucion
 * plus 24 further string fields. ParametersXML and ParametersList are two accessors over one
 * field, so assigning either changes what both return.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
{
    [XmlRoot("dataroot")]
    public class PIANOSentidosAireDTO : ParametersDTO<PIANOSentidoAireDTO>
    {
        [XmlElement("tbl_PIANO_SentidoAire", typeof(PIANOSentidoAireDTO))]
        public List<PIANOSentidoAireDTO> ParametersXML { get { return _ParametersList; } set { _ParametersList = value; } }
        /// <summary>
        /// Null until a setter or XmlSerializer assigns it; neither getter creates a list.
        /// </summary>
        private List<PIANOSentidoAireDTO> _ParametersList;

        public override List<PIANOSentidoAireDTO> ParametersList { get { return _ParametersList; } set { _ParametersList = value; } }

    }

    public class PIANOSentidoAireDTO:ParameterDTO
    {
        /// <summary>
        /// Aislamiento, ModoTrabajo, Tamaño and Ejecucion are ordinary text elements here; nothing
        /// in this class treats them as a key or checks them against other rows.
        /// </summary>
        [XmlElement("Aislamiento")]
        public string Aislamiento { get; set; }
        [XmlElement("ModoTrabajo")]
        public string ModoTrabajo { get; set; }

        // Dimensionen
        [XmlElement("Tamaño")]
        public string Tamaño { get; set; }
        [XmlElement("Ejecucion")]
        public string Ejecucion { get; set; }

        // Verstärkung Links
        [XmlElement("L")]
        public string L { get; set; }

        // Verstärkung Rechts
        [XmlElement("LR")]
        public string LR { get; set; }

        /// <summary>
        /// From here to the end, every element name also exists on PIANOParameterDTO except CSA.
        /// </summary>
        [XmlElement("LRZ")]
        public string LRZ { get; set; }
        [XmlElement("LRA")]
        public string LRA { get; set; }

        /// <summary>
        /// CSA is a single element here, whereas PIANOParameterDTO has CSADS and CSAFD, so an
        /// element named CSA binds only on this row type.
        /// </summary>
        [XmlElement("CSA")]
        public string CSA { get; set; }

        // Strahlwand
        [XmlElement("PPX")]
        public string PPX { get; set; }

        // Strangkanal
        [XmlElement("VPPX")]
        public string VPPX { get; set; }

        // Leistung
        [XmlElement("LXA")]
        public string LXA { get; set; }
        [XmlElement("LXB")]
        public string LXB { get; set; }
        [XmlElement("LYA")]
        public string LYA { get; set; }
        [XmlElement("LYB")]
        public string LYB { get; set; }
        [XmlElement("PYA")]
        public string PYA { get; set; }
        [XmlElement("PYB")]
        public string PYB { get; set; }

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

        [XmlElement("CTX")]
        public string CTX { get; set; }
        [XmlElement("CTZ")]
        public string CTZ { get; set; }

        [XmlElement("DPTX")]
        public string DPTX { get; set; }

        // Ventilatorsysteme
        [XmlElement("LCTX")]
        public string LCTX { get; set; }

        [XmlElement("DCCX")]
        public string DCCX { get; set; }

        [XmlElement("RPR")]
        public string RPR { get; set; }

        [XmlElement("PPTX")]
        public string PPTX { get; set; }
    }
}
