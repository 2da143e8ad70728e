/*
 * Binds XML limit tables to typed lists for the XmlSerializer. Each container class reads a
 * dataroot document and collects its repeated tbl_<table>_Limites row elements into a list of a
 * matching row class derived from LimitDTO. Every container keeps one private list that two
 * properties expose. LimitsXML carries the XmlElement mapping the serializer uses, and LimitsList
 * overrides the LimitsDTO<T> member, so code written against the generic base reads and replaces
 * the same rows. Row classes add at most two string columns of their own (DS, AIRTHROW, or DS with
 * SK) on top of whatever LimitDTO maps.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    /// <summary>
    /// Every container here uses the same dataroot root name, so the root alone does not say which
    /// table a document holds. A serializer built for this type binds only tbl_HK_Limites children
    /// and skips any other child element as unknown.
    /// </summary>
    [XmlRoot("dataroot")]
    public class HKlimitsDTO : LimitsDTO<HKLimitDTO>
    {
    /// <summary>
    /// This field is the only storage for the rows. It has no initializer, so both properties
    /// return null until a list is assigned or deserialization sets one.
    /// </summary>
    private List<HKLimitDTO> _LimitsList;
        /// <summary>
        /// XmlElement on a list makes each row a direct child of dataroot with no wrapping element.
        /// For example,
        /// &lt;dataroot&gt;&lt;tbl_HK_Limites/&gt;&lt;tbl_HK_Limites/&gt;&lt;/dataroot&gt; yields a
        /// two-item list.
        /// </summary>
        [XmlElement("tbl_HK_Limites", typeof(HKLimitDTO))]
        public List<HKLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        /// <summary>
        /// This returns and replaces the same list object that LimitsXML uses. Rows added through
        /// the base class are therefore the ones serialized, and assigning here also changes what
        /// LimitsXML returns.
        /// </summary>
        public override List<HKLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// One row of the HK table: whatever LimitDTO maps, plus DS.
    /// </summary>
    public class HKLimitDTO : LimitDTO
    {
        /// <summary>
        /// DS is held as a string, so the element text is kept as written with no numeric parsing,
        /// and a missing DS element leaves it null.
        /// </summary>
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Same shape as HKlimitsDTO, bound to tbl_JK_Limites rows.
    /// </summary>
    [XmlRoot("dataroot")]
    public class JKlimitsDTO : LimitsDTO<JKLimitDTO>
    {
    private List<JKLimitDTO> _LimitsList;
        [XmlElement("tbl_JK_Limites", typeof(JKLimitDTO))]
        public List<JKLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<JKLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// JK row: LimitDTO plus the DS string column.
    /// </summary>
    public class JKLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_COMBIDQJ_Limites; its rows carry AIRTHROW instead of DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class COMBIDQJlimitsDTO : LimitsDTO<COMBIDQJLimitDTO>
    {
    private List<COMBIDQJLimitDTO> _LimitsList;
        [XmlElement("tbl_COMBIDQJ_Limites", typeof(COMBIDQJLimitDTO))]
        public List<COMBIDQJLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<COMBIDQJLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class COMBIDQJLimitDTO : LimitDTO
    {
        /// <summary>
        /// AIRTHROW is a string element, read verbatim and null when absent. The same element name
        /// is used by the COMBIDSC and COMBIPIL rows.
        /// </summary>
        [XmlElement("AIRTHROW")]
        public string AIRTHROW { get; set; }
    }
    /// <summary>
    /// Container for tbl_COMBIDSC_Limites rows with AIRTHROW. Its name spells LimitsDTO with a
    /// capital L, as do the _4DE, _4DF, AUDIX and DSA containers, so callers must use each spelling
    /// as written.
    /// </summary>
    [XmlRoot("dataroot")]
    public class COMBIDSCLimitsDTO : LimitsDTO<COMBIDSCLimitDTO>
    {
    private List<COMBIDSCLimitDTO> _LimitsList;
        [XmlElement("tbl_COMBIDSC_Limites", typeof(COMBIDSCLimitDTO))]
        public List<COMBIDSCLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<COMBIDSCLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class COMBIDSCLimitDTO : LimitDTO
    {
        [XmlElement("AIRTHROW")]
        public string AIRTHROW { get; set; }
    }
    /// <summary>
    /// Container for tbl_COMBIPIL_Limites, the third of the AIRTHROW tables.
    /// </summary>
    [XmlRoot("dataroot")]
    public class COMBIPILlimitsDTO : LimitsDTO<COMBIPILLimitDTO>
    {
    private List<COMBIPILLimitDTO> _LimitsList;
        [XmlElement("tbl_COMBIPIL_Limites", typeof(COMBIPILLimitDTO))]
        public List<COMBIPILLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<COMBIPILLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class COMBIPILLimitDTO : LimitDTO
    {
        [XmlElement("AIRTHROW")]
        public string AIRTHROW { get; set; }
    }
    /// <summary>
    /// Container for tbl_BKAEN_Limites; its row type adds nothing to LimitDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class BKAENlimitsDTO : LimitsDTO<BKAENLimitDTO>
    {
    private List<BKAENLimitDTO> _LimitsList;
        [XmlElement("tbl_BKAEN_Limites", typeof(BKAENLimitDTO))]
        public List<BKAENLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<BKAENLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// Empty row subclass: each tbl_BKAEN_Limites element binds only the members LimitDTO maps, and
    /// any other child element is skipped as unknown.
    /// </summary>
    public class BKAENLimitDTO : LimitDTO
    {
    }
    /// <summary>
    /// Container for tbl_BKPEN_Limites, whose rows, like BKAEN, add no columns.
    /// </summary>
    [XmlRoot("dataroot")]
    public class BKPENlimitsDTO : LimitsDTO<BKPENLimitDTO>
    {
    private List<BKPENLimitDTO> _LimitsList;
        [XmlElement("tbl_BKPEN_Limites", typeof(BKPENLimitDTO))]
        public List<BKPENLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<BKPENLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class BKPENLimitDTO : LimitDTO
    {
    }
    /// <summary>
    /// Container for tbl_BSKRPREU_Limites. It is kept apart from BSKRPRlimitsDTO below, which reads
    /// tbl_BSKRPR_Limites, because element names match exactly and never by prefix.
    /// </summary>
    [XmlRoot("dataroot")]
    public class BSKRPREUlimitsDTO : LimitsDTO<BSKRPREULimitDTO>
    {
    private List<BSKRPREULimitDTO> _LimitsList;
        [XmlElement("tbl_BSKRPREU_Limites", typeof(BSKRPREULimitDTO))]
        public List<BSKRPREULimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<BSKRPREULimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// Empty row subclass, as are the BKAEN, BKPEN and BSKRPR rows.
    /// </summary>
    public class BSKRPREULimitDTO : LimitDTO
    {
    }
    /// <summary>
    /// Container for tbl_BSKRPR_Limites, the last row type here without columns of its own.
    /// </summary>
    [XmlRoot("dataroot")]
    public class BSKRPRlimitsDTO : LimitsDTO<BSKRPRLimitDTO>
    {
    private List<BSKRPRLimitDTO> _LimitsList;
        [XmlElement("tbl_BSKRPR_Limites", typeof(BSKRPRLimitDTO))]
        public List<BSKRPRLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<BSKRPRLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class BSKRPRLimitDTO : LimitDTO
    {
    }
    /// <summary>
    /// The type names start with an underscore because a C# identifier cannot begin with a digit;
    /// the XML element keeps the plain tbl_4DE_Limites name.
    /// </summary>
    [XmlRoot("dataroot")]
    public class _4DELimitsDTO : LimitsDTO<_4DELimitDTO>
    {
        private List<_4DELimitDTO> _LimitsList;
        [XmlElement("tbl_4DE_Limites", typeof(_4DELimitDTO))]
        public List<_4DELimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<_4DELimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// 4DE row with the DS string column.
    /// </summary>
    public class _4DELimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_4DF_Limites with DS rows, parallel to _4DELimitsDTO.
    /// </summary>
    [XmlRoot("dataroot")]
    public class _4DFLimitsDTO : LimitsDTO<_4DFLimitDTO>
    {
    private List<_4DFLimitDTO> _LimitsList;
        [XmlElement("tbl_4DF_Limites", typeof(_4DFLimitDTO))]
        public List<_4DFLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<_4DFLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class _4DFLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_AUDIX_Limites. From here to the end, every row type adds DS, and only DHV
    /// adds a second column.
    /// </summary>
    [XmlRoot("dataroot")]
    public class AUDIXLimitsDTO : LimitsDTO<AUDIXLimitDTO>
    {
        private List<AUDIXLimitDTO> _LimitsList;
        [XmlElement("tbl_AUDIX_Limites", typeof(AUDIXLimitDTO))]
        public List<AUDIXLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<AUDIXLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class AUDIXLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_BDA_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class BDAlimitsDTO : LimitsDTO<BDALimitDTO>
    {
        private List<BDALimitDTO> _LimitsList;
        [XmlElement("tbl_BDA_Limites", typeof(BDALimitDTO))]
        public List<BDALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<BDALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class BDALimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_CDD_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class CDDlimitsDTO : LimitsDTO<CDDLimitDTO>
    {
        private List<CDDLimitDTO> _LimitsList;
        [XmlElement("tbl_CDD_Limites", typeof(CDDLimitDTO))]
        public List<CDDLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<CDDLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class CDDLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DAV_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DAVlimitsDTO : LimitsDTO<DAVLimitDTO>
    {
        private List<DAVLimitDTO> _LimitsList;
        [XmlElement("tbl_DAV_Limites", typeof(DAVLimitDTO))]
        public List<DAVLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DAVLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DAVLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DBB_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DBBlimitsDTO : LimitsDTO<DBBLimitDTO>
    {
        private List<DBBLimitDTO> _LimitsList;
        [XmlElement("tbl_DBB_Limites", typeof(DBBLimitDTO))]
        public List<DBBLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DBBLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DBBLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DHV_Limites, the only table in this file whose rows carry two columns of
    /// their own.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DHVlimitsDTO : LimitsDTO<DHVLimitDTO>
    {
        private List<DHVLimitDTO> _LimitsList;
        [XmlElement("tbl_DHV_Limites", typeof(DHVLimitDTO))]
        public List<DHVLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DHVLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DHVLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
        /// <summary>
        /// SK is a separate string element alongside DS. Either one can be missing on its own, and
        /// a missing one stays null.
        /// </summary>
        [XmlElement("SK")]
        public string SK { get; set; }
    }
    /// <summary>
    /// Container for tbl_DO_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DOlimitsDTO : LimitsDTO<DOLimitDTO>
    {
        private List<DOLimitDTO> _LimitsList;
        [XmlElement("tbl_DO_Limites", typeof(DOLimitDTO))]
        public List<DOLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DOLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DOLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQF_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQFlimitsDTO : LimitsDTO<DQFLimitDTO>
    {
        private List<DQFLimitDTO> _LimitsList;
        [XmlElement("tbl_DQF_Limites", typeof(DQFLimitDTO))]
        public List<DQFLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQFLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQFLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQJAR_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQJARlimitsDTO : LimitsDTO<DQJARLimitDTO>
    {
        private List<DQJARLimitDTO> _LimitsList;
        [XmlElement("tbl_DQJAR_Limites", typeof(DQJARLimitDTO))]
        public List<DQJARLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQJARLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQJARLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQJF_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQJFlimitsDTO : LimitsDTO<DQJFLimitDTO>
    {
        private List<DQJFLimitDTO> _LimitsList;
        [XmlElement("tbl_DQJF_Limites", typeof(DQJFLimitDTO))]
        public List<DQJFLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQJFLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQJFLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQJ_Limites. Because element names match exactly, tbl_DQJAR, tbl_DQJF,
    /// tbl_DQJSL and tbl_DQJSLC rows are not picked up here.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQJlimitsDTO : LimitsDTO<DQJLimitDTO>
    {
        private List<DQJLimitDTO> _LimitsList;
        [XmlElement("tbl_DQJ_Limites", typeof(DQJLimitDTO))]
        public List<DQJLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQJLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQJLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQJSLC_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQJSLClimitsDTO : LimitsDTO<DQJSLCLimitDTO>
    {
        private List<DQJSLCLimitDTO> _LimitsList;
        [XmlElement("tbl_DQJSLC_Limites", typeof(DQJSLCLimitDTO))]
        public List<DQJSLCLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQJSLCLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQJSLCLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DQJSL_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DQJSLlimitsDTO : LimitsDTO<DQJSLLimitDTO>
    {
        private List<DQJSLLimitDTO> _LimitsList;
        [XmlElement("tbl_DQJSL_Limites", typeof(DQJSLLimitDTO))]
        public List<DQJSLLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DQJSLLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DQJSLLimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
    /// <summary>
    /// Container for tbl_DSA_Limites rows with DS.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DSALimitsDTO : LimitsDTO<DSALimitDTO>
    {
        private List<DSALimitDTO> _LimitsList;
        [XmlElement("tbl_DSA_Limites", typeof(DSALimitDTO))]
        public List<DSALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSALimitDTO : LimitDTO
    {
        [XmlElement("DS")]
        public string DS { get; set; }
    }
}
