/*
 * Maps each product's limits XML into typed lists. Every container reads a document element named
 * dataroot, and each of its repeated tbl_<product>_Limites elements becomes one row of that
 * product's limit type. The row types add nothing to the inherited TYP, MIN and MAX, but they give
 * each product a type of its own for the generic limit parameter of LimitsDTO<T>. In each
 * container, the XML-bound LimitsXML and the abstract LimitsList share one backing list, so code
 * written against LimitsDTO<T> reads exactly the rows the serializer filled.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
{
    /// <summary>
    /// XmlRoot sets the document element name, so the file's root must be dataroot rather than the
    /// class name.
    /// </summary>
    [XmlRoot("dataroot")]
    public class DSCLlimitsDTO : LimitsDTO<DSCLLimitDTO>
    {
        /// <summary>
        /// The one store behind both list properties; on a new instance it stays null until a list
        /// is assigned.
        /// </summary>
        private List<DSCLLimitDTO> _LimitsList;
        /// <summary>
        /// XmlElement on a list reads the rows directly under dataroot with no wrapping element, so
        /// a dataroot holding three tbl_DSCL_Limites elements yields a three-item list in file
        /// order.
        /// </summary>
        [XmlElement("tbl_DSCL_Limites", typeof(DSCLLimitDTO))]
        public List<DSCLLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        /// <summary>
        /// Same field as LimitsXML, so assigning either property replaces what both return.
        /// </summary>
        public override List<DSCLLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// No members of its own; rows read through the inherited TYP, MIN and MAX elements, and
    /// ToString gives the TYP code.
    /// </summary>
    public class DSCLLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSCXLlimitsDTO : LimitsDTO<DSCXLLimitDTO>
    {
        private List<DSCXLLimitDTO> _LimitsList;
        /// <summary>
        /// The element name must match the table name in the DSCXL file exactly; by default
        /// XmlSerializer skips unknown elements, so rows under another name are not read into the
        /// list.
        /// </summary>
        [XmlElement("tbl_DSCXL_Limites", typeof(DSCXLLimitDTO))]
        public List<DSCXLLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSCXLLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSCXLLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSXWlimitsDTO : LimitsDTO<DSXWLimitDTO>
    {
        private List<DSXWLimitDTO> _LimitsList;
        /// <summary>
        /// The typeof argument is the list's own item type, so each element is read as that exact
        /// class.
        /// </summary>
        [XmlElement("tbl_DSXW_Limites", typeof(DSXWLimitDTO))]
        public List<DSXWLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSXWLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSXWLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSXlimitsDTO : LimitsDTO<DSXLimitDTO>
    {
        private List<DSXLimitDTO> _LimitsList;
        [XmlElement("tbl_DSX_Limites", typeof(DSXLimitDTO))]
        public List<DSXLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSXLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSXLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSXLlimitsDTO : LimitsDTO<DSXLLimitDTO>
    {
        private List<DSXLLimitDTO> _LimitsList;
        /// <summary>
        /// These names differ from the DSX container's only by the L, and a DSXL file read with the
        /// DSX container would have its rows skipped as unknown elements.
        /// </summary>
        [XmlElement("tbl_DSXL_Limites", typeof(DSXLLimitDTO))]
        public List<DSXLLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSXLLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSXLLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class STVlimitsDTO : LimitsDTO<STVLimitDTO>
    {
        private List<STVLimitDTO> _LimitsList;
        [XmlElement("tbl_STV_Limites", typeof(STVLimitDTO))]
        public List<STVLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<STVLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class STVLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class TVOlimitsDTO : LimitsDTO<TVOLimitDTO>
    {
        private List<TVOLimitDTO> _LimitsList;
        /// <summary>
        /// As in every container here, the table name inside the element is the product code, here
        /// TVO.
        /// </summary>
        [XmlElement("tbl_TVO_Limites", typeof(TVOLimitDTO))]
        public List<TVOLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<TVOLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class TVOLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class IDAlimitsDTO : LimitsDTO<IDALimitDTO>
    {
        private List<IDALimitDTO> _LimitsList;
        [XmlElement("tbl_IDA_Limites", typeof(IDALimitDTO))]
        public List<IDALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<IDALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class IDALimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class IKAlimitsDTO : LimitsDTO<IKALimitDTO>
    {
        private List<IKALimitDTO> _LimitsList;
        [XmlElement("tbl_IKA_Limites", typeof(IKALimitDTO))]
        public List<IKALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<IKALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class IKALimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class LWDlimitsDTO : LimitsDTO<LWDLimitDTO>
    {
        private List<LWDLimitDTO> _LimitsList;
        [XmlElement("tbl_LWD_Limites", typeof(LWDLimitDTO))]
        public List<LWDLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<LWDLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class LWDLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class PUSHlimitsDTO : LimitsDTO<PUSHLimitDTO>
    {
        private List<PUSHLimitDTO> _LimitsList;
        [XmlElement("tbl_PUSH_Limites", typeof(PUSHLimitDTO))]
        public List<PUSHLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<PUSHLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class PUSHLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class WDAlimitsDTO : LimitsDTO<WDALimitDTO>
    {
        private List<WDALimitDTO> _LimitsList;
        [XmlElement("tbl_WDA_Limites", typeof(WDALimitDTO))]
        public List<WDALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<WDALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class WDALimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class ALlimitsDTO : LimitsDTO<ALLimitDTO>
    {
        private List<ALLimitDTO> _LimitsList;
        /// <summary>
        /// Rows of the AL table are read as ALLimitDTO items through the same shared-field pattern.
        /// </summary>
        [XmlElement("tbl_AL_Limites", typeof(ALLimitDTO))]
        public List<ALLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<ALLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    [XmlRoot("dataroot")]
    public class VARSlimitsDTO : LimitsDTO<VARSLimitDTO>
    {
        private List<VARSLimitDTO> _LimitsList;
        [XmlElement("tbl_VARS_Limites", typeof(VARSLimitDTO))]
        public List<VARSLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VARSLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VARSLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VASlimitsDTO : LimitsDTO<VASLimitDTO>
    {
        private List<VASLimitDTO> _LimitsList;
        [XmlElement("tbl_VAS_Limites", typeof(VASLimitDTO))]
        public List<VASLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VASLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VASLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VLVlimitsDTO : LimitsDTO<VLVLimitDTO>
    {
        private List<VLVLimitDTO> _LimitsList;
        /// <summary>
        /// The VLV list is read like the others; an empty dataroot loads without error and gives no
        /// rows.
        /// </summary>
        [XmlElement("tbl_VLV_Limites", typeof(VLVLimitDTO))]
        public List<VLVLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VLVLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VLVLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class VREXlimitsDTO : LimitsDTO<VREXLimitDTO>
    {
        private List<VREXLimitDTO> _LimitsList;
        [XmlElement("tbl_VREX_Limites", typeof(VREXLimitDTO))]
        public List<VREXLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<VREXLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class VREXLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSClimitsDTO : LimitsDTO<DSCLimitDTO>
    {
        private List<DSCLimitDTO> _LimitsList;
        [XmlElement("tbl_DSC_Limites", typeof(DSCLimitDTO))]
        public List<DSCLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSCLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// DSC, DSCL, DSCPL, DSCXL and DSCXLS each have their own container and row type, each bound to
    /// its own table element.
    /// </summary>
    public class DSCLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSCPLlimitsDTO : LimitsDTO<DSCPLLimitDTO>
    {
        private List<DSCPLLimitDTO> _LimitsList;
        [XmlElement("tbl_DSCPL_Limites", typeof(DSCPLLimitDTO))]
        public List<DSCPLLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSCPLLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSCPLLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class DSCXLSlimitsDTO : LimitsDTO<DSCXLSLimitDTO>
    {
        private List<DSCXLSLimitDTO> _LimitsList;
        /// <summary>
        /// DSCXLS rows cannot be read by the DSCXL container, because the element names differ.
        /// </summary>
        [XmlElement("tbl_DSCXLS_Limites", typeof(DSCXLSLimitDTO))]
        public List<DSCXLSLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<DSCXLSLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class DSCXLSLimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class IGAlimitsDTO : LimitsDTO<IGALimitDTO>
    {
        private List<IGALimitDTO> _LimitsList;
        [XmlElement("tbl_IGA_Limites", typeof(IGALimitDTO))]
        public List<IGALimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<IGALimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    public class IGALimitDTO : LimitDTO
    {
    }
    [XmlRoot("dataroot")]
    public class PILlimitsDTO : LimitsDTO<PILLimitDTO>
    {
        private List<PILLimitDTO> _LimitsList;
        [XmlElement("tbl_PIL_Limites", typeof(PILLimitDTO))]
        public List<PILLimitDTO> LimitsXML { get => _LimitsList; set => _LimitsList = value; }
        public override List<PILLimitDTO> LimitsList { get => _LimitsList; set => _LimitsList = value; }
    }
    /// <summary>
    /// Like the other row types, it relies on the inherited ToString, so a PIL limit prints as its
    /// TYP code.
    /// </summary>
    public class PILLimitDTO : LimitDTO
    {
    }
}
