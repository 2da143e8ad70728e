/*
 * Maps nine limit tables, each read from an XML document whose root element is "dataroot", onto
 * typed lists for the generic LimitsDTO base. Every collection class pairs one private list field
 * with two properties over it: LimitsXML, whose XmlElement attribute names the repeated row
 * element (such as tbl_PIANO_Limites) so XmlSerializer places rows straight under the root with no
 * wrapper element, and the LimitsList override, which hands that same list to base-class code. The
 * row type for each table is an empty subclass of LimitDTO, so all columns come from that base
 * class and the subclass only gives each table its own element type.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    [XmlRoot("dataroot")]
    public class PIANOlimitsDTO : LimitsDTO<PIANOLimitDTO>
    {
        /// <summary>
        /// Single backing store: a list assigned through LimitsXML during deserialization is the
        /// one LimitsList returns, and a list set through LimitsList is the one LimitsXML writes.
        /// </summary>
        private List<PIANOLimitDTO> _LimitsList;
        /// <summary>
        /// The typeof argument tells XmlSerializer to build a PIANOLimitDTO for each
        /// tbl_PIANO_Limites element; elements with other names are not read into this list.
        /// </summary>
        [XmlElement("tbl_PIANO_Limites", typeof(PIANOLimitDTO))]
        public List<PIANOLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        /// <summary>
        /// Overrides the base member with the same field, so code working through
        /// LimitsDTO&lt;PIANOLimitDTO&gt; sees the deserialized rows without touching the
        /// XML-facing property.
        /// </summary>
        public override List<PIANOLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// Adds no members; its only role is to be a distinct row type for the PIANO table's generic
    /// base and element mapping.
    /// </summary>
    public class PIANOLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class QAlimitsDTO : LimitsDTO<QALimitDTO>
    {
        private List<QALimitDTO> _LimitsList;
        [XmlElement("tbl_QA_Limites", typeof(QALimitDTO))]
        public List<QALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<QALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class QALimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class SARQPlimitsDTO : LimitsDTO<SARQPLimitDTO>
    {
        private List<SARQPLimitDTO> _LimitsList;
        [XmlElement("tbl_SARQP_Limites", typeof(SARQPLimitDTO))]
        public List<SARQPLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<SARQPLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class SARQPLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VMPQlimitsDTO : LimitsDTO<VMPQLimitDTO>
    {
        private List<VMPQLimitDTO> _LimitsList;
        [XmlElement("tbl_VMPQ_Limites", typeof(VMPQLimitDTO))]
        public List<VMPQLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VMPQLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VMPQLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VMPRlimitsDTO : LimitsDTO<VMPRLimitDTO>
    {
        private List<VMPRLimitDTO> _LimitsList;
        [XmlElement("tbl_VMPR_Limites", typeof(VMPRLimitDTO))]
        public List<VMPRLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VMPRLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VMPRLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VPEXlimitsDTO : LimitsDTO<VPEXLimitDTO>
    {
        private List<VPEXLimitDTO> _LimitsList;
        [XmlElement("tbl_VPEX_Limites", typeof(VPEXLimitDTO))]
        public List<VPEXLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VPEXLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VPEXLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VQEXlimitsDTO : LimitsDTO<VQEXLimitDTO>
    {
        private List<VQEXLimitDTO> _LimitsList;
        [XmlElement("tbl_VQEX_Limites", typeof(VQEXLimitDTO))]
        public List<VQEXLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VQEXLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VQEXLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VRAQlimitsDTO : LimitsDTO<VRAQLimitDTO>
    {
        private List<VRAQLimitDTO> _LimitsList;
        [XmlElement("tbl_VRAQ_Limites", typeof(VRAQLimitDTO))]
        public List<VRAQLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VRAQLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VRAQLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VRARlimitsDTO : LimitsDTO<VRARLimitDTO>
    {
        private List<VRARLimitDTO> _LimitsList;
        [XmlElement("tbl_VRAR_Limites", typeof(VRARLimitDTO))]
        public List<VRARLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VRARLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VRARLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VAQSlimitsDTO : LimitsDTO<VAQSLimitDTO>
    {
        private List<VAQSLimitDTO> _LimitsList;
        /// <summary>
        /// Renaming the string here changes which elements are read; it must match the table name
        /// in the source XML exactly, since XML element names are case-sensitive.
        /// </summary>
        [XmlElement("tbl_VAQS_Limites", typeof(VAQSLimitDTO))]
        public List<VAQSLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VAQSLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VAQSLimitDTO : LimitDTO
    {
    }
}
