/*
 * Defines one XML export shape per product series, each bound to the generic ExportDTO base
 * through its own data-array, attribute, geometry-variable and accessory types. Every class
 * serializes with a product root element, and most of its public properties read and write
 * inherited fields, so a value set through the base and through these properties lands in the same
 * storage. Long text and CAD geometry stay plain strings and are wrapped in CDATA sections only at
 * serialization time, through pairs of one ignored property and one CDATA property. Constructors
 * preset internalSeries, typeVentilation and shortDescription per series: VPEX, VQEX, VRAQ, VRAR
 * and VREX share one ventilation type and description, AL, BSG and DBBRR share another, and only
 * AL and BSG expose an accessories list.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// Export shape for the VPEX series, using the shared AirUnitsDTO and AccessoryDTO types with
    /// VPEX-specific data-array, attribute and geometry-variable types; the XmlRoot attribute makes
    /// an instance serialize as a product element rather than one named after the class.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class VPEXExportDTO : ExportDTO<AirUnitsDTO, VPEXDataArrayDTO, VPEXAttributeDTO, VPEXVariableGeoDTO, AccessoryDTO>
    {
        /// <summary>
        /// With no name given, XmlElement uses the property name, so this is written as a
        /// manufacturer element; the value lives in the inherited field, so anything the base
        /// writes there is exported too.
        /// </summary>
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        /// <summary>
        /// Unlike its neighbours this is an auto-property with its own backing field, not an
        /// inherited one; it starts as null, and XmlSerializer omits a null string element instead
        /// of writing an empty one.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        /// <summary>
        /// Kept out of XML so the text is not written twice; longDescriptionCDATA below carries the
        /// same value under the longDescription element name.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// The serializer writes an XmlNode-typed property as the node itself, so the description
        /// goes out inside a CDATA section and characters such as &lt; and &amp; are written raw
        /// instead of being escaped.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Each read builds a new XmlDocument and a new section, so the node is detached from
            // any shared document, and changing its Value afterwards does not change
            // longDescription.
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            // On deserialization the serializer hands in the parsed CDATA node, and its text
            // becomes the plain string; the setter dereferences value, so assigning null directly
            // throws.
            set => this.longDescription = value.Value;
        }

        /// <summary>
        /// Serialized as an attributes wrapper element with one attribute element per list entry;
        /// the list reference is stored as given, not copied, so later changes by the caller show
        /// up in the export.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VPEXAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// The element name is set explicitly, so the data array appears as ventilationData in XML
        /// while the property and inherited field keep the dataArray name.
        /// </summary>
        [XmlElement("ventilationData")]
        public VPEXDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        /// <summary>
        /// Same CDATA scheme as longDescriptionCDATA, but the geometry text goes out under the
        /// cadGeometry element name.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        /// <summary>
        /// Geometry variables are written as a cadGeometryVariables wrapper holding one variable
        /// element per entry, backed by the inherited list field.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VPEXVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor and runs it before reading any
        /// elements, so if a document lacks internalSeries, typeVentilation or shortDescription,
        /// these defaults remain after deserialization.
        /// </summary>
        public VPEXExportDTO()
        {
            this._internalSeries = "VPEX";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }

    /// <summary>
    /// Same layout and element names as VPEXExportDTO, with VQEX-specific data-array, attribute and
    /// geometry-variable types; only the type arguments and the series preset differ.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class VQEXExportDTO : ExportDTO<AirUnitsDTO, VQEXDataArrayDTO, VQEXAttributeDTO, VQEXVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        /// <summary>
        /// Own backing field as in the other series, so componentType is not stored in any
        /// inherited field.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Wraps the ignored longDescription string in a fresh CDATA node on every read, exactly as
        /// in the VPEX shape.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VQEXAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public VQEXDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        /// <summary>
        /// Uses the VQEX geometry-variable type, so a deserialized variable element is read as that
        /// type.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VQEXVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the VQEX series code; typeVentilation and shortDescription match those of VPEX.
        /// </summary>
        public VQEXExportDTO()
        {
            this._internalSeries = "VQEX";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }

    /// <summary>
    /// VRAQ variant of the same product layout; the data, attribute and geometry-variable lists are
    /// typed to the VRAQ DTOs.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class VRAQExportDTO : ExportDTO<AirUnitsDTO, VRAQDataArrayDTO, VRAQAttributeDTO, VRAQVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A fresh XmlDocument is created per read here too, so repeated serialization
            // allocates a new node each time.
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VRAQAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public VRAQDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            // Deserialized geometry text replaces lineasBIM wholesale; nothing is merged with an
            // earlier value.
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VRAQVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the VRAQ series code with the shared controller ventilation type and
        /// description.
        /// </summary>
        public VRAQExportDTO()
        {
            this._internalSeries = "VRAQ";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }

    /// <summary>
    /// VRAR variant of the same layout; it is the only class here that declares shortDescription
    /// before componentType, so maintainers comparing element sequences across series should expect
    /// that difference.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class VRARExportDTO : ExportDTO<AirUnitsDTO, VRARDataArrayDTO, VRARAttributeDTO, VRARVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        /// <summary>
        /// Auto-property like the other series, placed after shortDescription in this class.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VRARAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// Typed to VRARDataArrayDTO, so the ventilationData element is read back into the
        /// VRAR-specific array type.
        /// </summary>
        [XmlElement("ventilationData")]
        public VRARDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VRARVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the VRAR series code; the remaining defaults match those of the other controller
        /// series.
        /// </summary>
        public VRARExportDTO()
        {
            this._internalSeries = "VRAR";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }

    /// <summary>
    /// VREX variant of the same layout, using VREX-specific data-array, attribute and
    /// geometry-variable types.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class VREXExportDTO : ExportDTO<AirUnitsDTO, VREXDataArrayDTO, VREXAttributeDTO, VREXVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VREXAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// As in every class here, ventilationData is the XML name of the data array.
        /// </summary>
        [XmlElement("ventilationData")]
        public VREXDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VREXVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the VREX series code with the shared controller ventilation type and
        /// description.
        /// </summary>
        public VREXExportDTO()
        {
            this._internalSeries = "VREX";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }

    /// <summary>
    /// AL export shape; unlike the controller series it takes a series-specific accessory type,
    /// ALAccessoryDTO, and exposes the accessory list through the accessories property.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class ALExportDTO : ExportDTO<AirUnitsDTO, ALDataArrayDTO, ALAttributeDTO, ALVariableGeoDTO, ALAccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<ALAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public ALDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        /// <summary>
        /// Written as an accessories wrapper with one accessory element per entry, read from and
        /// stored in the inherited _accesories field; only AL and BSG declare this property, so
        /// they are the only classes whose accessory list reaches the XML.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<ALAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Geometry text goes out as CDATA under cadGeometry, following the accessories list in
            // declaration order.
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<ALVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Sets the grille defaults; AL, BSG and DBBRR share this ventilation type and description
        /// and differ only in the series code.
        /// </summary>
        public ALExportDTO()
        {
            this._typeVentilation = "L_KGI";
            this._internalSeries = "AL";
            this._shortDescription = "Kanalgitter";
        }
    }

    /// <summary>
    /// BSG export shape, parallel to ALExportDTO, including the accessory list, but typed to the
    /// BSG data-array, attribute, geometry-variable and accessory DTOs.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class BSGExportDTO : ExportDTO<AirUnitsDTO, BSGDataArrayDTO, BSGAttributeDTO, BSGVariableGeoDTO, BSGAccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<BSGAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public BSGDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        /// <summary>
        /// Serialized the same way as AL's accessories, with one accessory element per
        /// BSGAccessoryDTO in the inherited list.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<BSGAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<BSGVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the BSG series code with the grille ventilation type and description.
        /// </summary>
        public BSGExportDTO()
        {
            this._typeVentilation = "L_KGI";
            this._internalSeries = "BSG";
            this._shortDescription = "Kanalgitter";
        }
    }

    /// <summary>
    /// DBBRR export shape: it has the grille defaults but the shared AccessoryDTO type argument and
    /// no accessories property, so its layout matches the controller series.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DBBRRExportDTO : ExportDTO<AirUnitsDTO, DBBRRDataArrayDTO, DBBRRAttributeDTO, DBBRRVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }

        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { 
            get => _internalSeries; 
            set => _internalSeries = value; 
        }
        [XmlElement]
        public string typeVentilation
        {
            get => _typeVentilation;
            set => _typeVentilation = value;
        }
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.longDescription);
            set => this.longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DBBRRAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// Typed to DBBRRDataArrayDTO, so ventilationData is read back into the DBBRR array type.
        /// </summary>
        [XmlElement("ventilationData")]
        public DBBRRDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(this.lineasBIM);
            set => this.lineasBIM = value.Value;
        }
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<DBBRRVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => this._VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Presets the DBBRR series code together with the grille ventilation type and description
        /// that AL and BSG also use.
        /// </summary>
        public DBBRRExportDTO()
        {
            this._typeVentilation = "L_KGI";
            this._internalSeries = "DBBRR";
            this._shortDescription = "Kanalgitter";
        }
    }
}
