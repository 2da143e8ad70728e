/*
 * Defines eight XML-serializable product records. Each one fixes the generic ExportDTO base to
 * AirUnitsDTO plus its own data-array, attribute, geometry-variable and accessory types. Each
 * class exposes the base-class backing fields as public properties with XmlElement and XmlArray
 * attributes, so XmlSerializer writes and reads them as one product document. The long description
 * and the CAD geometry are held as plain strings marked XmlIgnore. They travel through
 * XmlCDataSection wrapper properties, which write them as CDATA blocks and copy the text back into
 * the strings on reading. Every constructor presets typeVentilation, internalSeries and
 * shortDescription, and all classes share the root name product, so the serializer's type decides
 * which class a document becomes.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// ProduktDatenSatz(PDS)-Contenerklasse für Regelbase-Berechnung
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJARExportDTO : ExportDTO<AirUnitsDTO, DQJARDataArrayDTO, DQJARAttributeDTO, DQJARVariableGeoDTO,
        DQJARAccessoryDTO>
    {
        /// <summary>
        /// Reads and writes the base-class field _manufacturer directly, so base-class code sees
        /// the same value; no default is set, so it stays null until assigned, and XmlSerializer
        /// then writes no manufacturer element.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        /// <summary>
        /// XmlElement without a name takes the property name as the element name, so renaming this
        /// property changes the XML and stops older files from filling it.
        /// </summary>
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        /// <summary>
        /// Starts as "DQJAR" from the constructor; an internalSeries element in the input replaces
        /// that value, because the serializer sets properties after construction.
        /// </summary>
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        /// <summary>
        /// Preset to "L_DRDL" by the constructor and overwritten only when the XML carries a
        /// typeVentilation element.
        /// </summary>
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Unlike its neighbours this is an auto-property with its own hidden field, so it is tied
        /// to no base-class field and has no preset value.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        /// <summary>
        /// Preset in the constructor; DQJARExportDTO and DQJExportDTO write the same text here, so
        /// this element cannot tell the two apart.
        /// </summary>
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// Carries longDescription under the element name longDescription; because the member type
        /// is XmlCDataSection, the text is written as a CDATA block, so characters such as &lt; and
        /// &amp; are kept without escaping.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Each read builds a fresh XmlDocument only to act as a node factory; the section is
            // never attached to that document, and the next read creates another one.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // On reading, the serializer passes in the parsed CDATA node and only its Value text
            // is kept; if the element is absent the setter is not called and longDescription keeps
            // its earlier value.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DQJARAttributeDTO))]
        public List<DQJARAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// The element name ventilationData differs from the property name dataArray; it is a
        /// single nested element whose inner layout comes from DQJARDataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DQJARDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// XmlArray writes an accessories wrapper with one accessory child per list entry; the list
        /// lives in the base field _accesories.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DQJARAccessoryDTO))]
        public List<DQJARAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// Entries of _VarialbleGeoDTO appear as variable elements inside a cadGeometryVariables
        /// wrapper, separate from the cadGeometry text, so readers must take both elements to get
        /// the full geometry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DQJARVariableGeoDTO))]
        public List<DQJARVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// XmlSerializer needs a public parameterless constructor and calls this one before filling
        /// properties, so the three presets below remain as defaults for any element missing from
        /// the input.
        /// </summary>
        public DQJARExportDTO()
        {
            // Shared by DQJAR, DQJ, DQJSLC and DQJSL in this file.
            _typeVentilation = "L_DRDL";
            // Written as the internalSeries element; of the three presets, this is the only one
            // that differs from DQJExportDTO.
            _internalSeries = "DQJAR";
            // Default short description; a shortDescription element in the input overrides it.
            _shortDescription = "Deckendrallauslässe";
        }
    }

    /// <summary>
    /// Same element set and order as DQJARExportDTO, bound to the DQJ type family; both use the
    /// root name product, so the root alone does not say which class a document belongs to.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJExportDTO : ExportDTO<AirUnitsDTO, DQJDataArrayDTO, DQJAttributeDTO, DQJVariableGeoDTO,
        DQJAccessoryDTO>
    {
        /// <summary>
        /// Backed by the base field _manufacturer with no preset, so it is absent from output until
        /// set.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage, not backed by any base-class field, and not preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// Writes longDescription as CDATA under the element longDescription, mirroring the DQJAR
        /// class.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A new XmlDocument per read serves only as a factory for the unattached CDATA node.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Only the node's text survives deserialization; a missing element leaves
            // longDescription unchanged.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DQJAttributeDTO))]
        public List<DQJAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// The single nested ventilationData element is typed as DQJDataArrayDTO here, so its
        /// content follows that class.
        /// </summary>
        [XmlElement("ventilationData")] public DQJDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// Accessory entries are DQJAccessoryDTO, each written as an accessory element inside
        /// accessories.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DQJAccessoryDTO))]
        public List<DQJAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Wraps lineasBIM in a CDATA node so the geometry text under cadGeometry is written
            // without escaping.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Copies the CDATA text back into lineasBIM; the wrapper node is discarded.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// Geometry variables for the DQJ type family, each in a variable element.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DQJVariableGeoDTO))]
        public List<DQJVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Invoked by XmlSerializer before any element is applied, so these presets act as
        /// fallbacks.
        /// </summary>
        public DQJExportDTO()
        {
            _typeVentilation = "L_DRDL";
            // Differs from the DQJAR class only in this preset; typeVentilation and
            // shortDescription match.
            _internalSeries = "DQJ";
            _shortDescription = "Deckendrallauslässe";
        }
    }

    /// <summary>
    /// Unlike the other classes, this one declares no accessories property of its own, even though
    /// its base is typed with the plain AccessoryDTO.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class CDDExportDTO : ExportDTO<AirUnitsDTO, CDDDataArrayDTO, CDDAttributeDTO, CDDVariableGeoDTO,
        AccessoryDTO>
    {
        /// <summary>
        /// Maps to the base field _manufacturer; it stays unset until assigned.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Own auto-property storage, independent of the base fields, with no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// longDescription travels as CDATA under the longDescription element, the same way as in
        /// the other classes.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Builds an unattached CDATA node from a throwaway XmlDocument on each read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Keeps only the Value text of the incoming node.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(CDDAttributeDTO))]
        public List<CDDAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// ventilationData holds one CDDDataArrayDTO; no accessories element follows it in this
        /// class.
        /// </summary>
        [XmlElement("ventilationData")] public CDDDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // The geometry text is written as CDATA under cadGeometry.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Restores lineasBIM from the CDATA node's text.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// CDD geometry variables, each written as a variable item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(CDDVariableGeoDTO))]
        public List<CDDVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Among the classes in this file, only this constructor presets typeVentilation to
        /// "L_DLDL".
        /// </summary>
        public CDDExportDTO()
        {
            _typeVentilation = "L_DLDL";
            // internalSeries is written as "CDD".
            _internalSeries = "CDD";
            // This short description is the only one of its kind in this file.
            _shortDescription = "Deckenimpulsauslässe";
        }
    }

    /// <summary>
    /// Same layout as the DQJ classes, bound to the DQJSLC type family.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJSLCExportDTO : ExportDTO<AirUnitsDTO, DQJSLCDataArrayDTO, DQJSLCAttributeDTO,
        DQJSLCVariableGeoDTO, DQJSLCAccessoryDTO>
    {
        /// <summary>
        /// Backed by _manufacturer with no preset.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage and no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// CDATA wrapper for longDescription, written under the element of the same name.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Builds a fresh, unattached CDATA node on each read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Stores only the node's text.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DQJSLCAttributeDTO))]
        public List<DQJSLCAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// A single ventilationData element typed as DQJSLCDataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DQJSLCDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// Each DQJSLCAccessoryDTO entry is written as an accessory item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DQJSLCAccessoryDTO))]
        public List<DQJSLCAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // The geometry text goes into cadGeometry as CDATA.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Copies the incoming CDATA text into lineasBIM.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// DQJSLC geometry variables, written as variable items.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DQJSLCVariableGeoDTO))]
        public List<DQJSLCVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Presets applied before deserialization fills any properties.
        /// </summary>
        public DQJSLCExportDTO()
        {
            // Same typeVentilation as the DQJAR, DQJ and DQJSL classes.
            _typeVentilation = "L_DRDL";
            _internalSeries = "DQJSLC";
            // Shares this short description with DQJSLExportDTO, so internalSeries is the preset
            // that separates the two.
            _shortDescription = "Dralldurchlass";
        }
    }

    /// <summary>
    /// Same layout as the other DQJ variants, bound to the DQJSL type family.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJSLExportDTO : ExportDTO<AirUnitsDTO, DQJSLDataArrayDTO, DQJSLAttributeDTO, DQJSLVariableGeoDTO,
        DQJSLAccessoryDTO>
    {
        /// <summary>
        /// Backed by _manufacturer with no preset.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage and no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// CDATA wrapper for longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Creates an unattached CDATA node per read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Keeps only the node's Value.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DQJSLAttributeDTO))]
        public List<DQJSLAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// One ventilationData element typed as DQJSLDataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DQJSLDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// DQJSL accessory entries, each written as an accessory item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DQJSLAccessoryDTO))]
        public List<DQJSLAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Writes lineasBIM as CDATA under cadGeometry.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Restores lineasBIM from the CDATA text.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// DQJSL geometry variables, written as variable items.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DQJSLVariableGeoDTO))]
        public List<DQJSLVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Defaults remain wherever the input lacks the matching elements.
        /// </summary>
        public DQJSLExportDTO()
        {
            _typeVentilation = "L_DRDL";
            // "DQJSL" versus "DQJSLC" is the only preset difference from the previous class.
            _internalSeries = "DQJSL";
            _shortDescription = "Dralldurchlass";
        }
    }

    /// <summary>
    /// Same layout, bound to the DSA type family.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSAExportDTO : ExportDTO<AirUnitsDTO, DSADataArrayDTO, DSAAttributeDTO, DSAVariableGeoDTO,
        DSAAccessoryDTO>
    {
        /// <summary>
        /// Backed by _manufacturer with no preset.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage and no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// CDATA wrapper for longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A fresh, unattached CDATA node on each read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Stores only the node's text.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DSAAttributeDTO))]
        public List<DSAAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// One ventilationData element typed as DSADataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DSADataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// DSA accessory entries, each written as an accessory item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DSAAccessoryDTO))]
        public List<DSAAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Writes the geometry text as CDATA.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Copies the CDATA text into lineasBIM.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// DSA geometry variables, written as variable items.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DSAVariableGeoDTO))]
        public List<DSAVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Presets that act as fallbacks during deserialization.
        /// </summary>
        public DSAExportDTO()
        {
            // Only the DSA class uses "L_WWD" in this file.
            _typeVentilation = "L_WWD";
            _internalSeries = "DSA";
            _shortDescription = "Weitwurfdüse";
        }
    }

    /// <summary>
    /// Bound to the DSCL type family; unlike most classes here, accessories is declared before
    /// dataArray.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCLExportDTO : ExportDTO<AirUnitsDTO, DSCLDataArrayDTO, DSCLAttributeDTO, DSCLVariableGeoDTO,
        DSCLAccessoryDTO>
    {
        /// <summary>
        /// Backed by _manufacturer with no preset.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage and no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// CDATA wrapper for longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Creates an unattached CDATA node per read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Keeps only the node's Value.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DSCLAttributeDTO))]
        public List<DSCLAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// Declared ahead of ventilationData, unlike the DQJ, DQJSLC, DQJSL and DSA classes.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DSCLAccessoryDTO))]
        public List<DSCLAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        /// <summary>
        /// One ventilationData element typed as DSCLDataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DSCLDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Writes lineasBIM as CDATA under cadGeometry.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Restores lineasBIM from the node's text.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// DSCL geometry variables, written as variable items.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DSCLVariableGeoDTO))]
        public List<DSCLVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Presets applied before deserialization.
        /// </summary>
        public DSCLExportDTO()
        {
            // "L_SDL" is shared with DSXWExportDTO.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSCL";
            // Also shared with DSXWExportDTO, so internalSeries alone separates DSCL output from
            // DSXW output.
            _shortDescription = "Schlitzdurchlass";
        }
    }

    /// <summary>
    /// Bound to the DSXW type family, with the same member order as DSCLExportDTO.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSXWExportDTO : ExportDTO<AirUnitsDTO, DSXWDataArrayDTO, DSXWAttributeDTO, DSXWVariableGeoDTO,
        DSXWAccessoryDTO>
    {
        /// <summary>
        /// Backed by _manufacturer with no preset.
        /// </summary>
        [XmlElement] public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement] public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement] public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement] public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// Auto-property with its own storage and no preset.
        /// </summary>
        [XmlElement] public string componentType { get; set; }
        [XmlElement] public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// notwendig bei der Deserialisierung, da Xml ein spezielles Zeichen benötigt um den Textkörper einer Node zu kennzeichnen
        /// </summary>
        [XmlIgnore] public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        /// <summary>
        /// CDATA wrapper for longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // A fresh, unattached CDATA node on each read.
            get { return new XmlDocument().CreateCDataSection(longDescription); }
            // Stores only the node's text.
            set { longDescription = value.Value; }
        }

        // Serializable properties
        [XmlArray]
        [XmlArrayItem("attribute", typeof(DSXWAttributeDTO))]
        public List<DSXWAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// Declared before ventilationData, as in DSCLExportDTO.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory", typeof(DSXWAccessoryDTO))]
        public List<DSXWAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        /// <summary>
        /// One ventilationData element typed as DSXWDataArrayDTO.
        /// </summary>
        [XmlElement("ventilationData")] public DSXWDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        // Non-serializable properties. Instead, we want to serialize lineasBIMCDATA
        [XmlIgnore] public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        /// <summary>
        /// erforderliche Geometriebeschreibung im BIM-Standard
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            // Writes the geometry text as CDATA.
            get { return new XmlDocument().CreateCDataSection(lineasBIM); }
            // Copies the CDATA text into lineasBIM.
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// DSXW geometry variables, written as variable items.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable", typeof(DSXWVariableGeoDTO))]
        public List<DSXWVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        public DSXWExportDTO()
        {
            // This class writes "DSX" as internalSeries, not the class name. Readers that key on
            // internalSeries see this value unless the XML gives another.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSX";
            // Matches the DSCL short description; with typeVentilation also equal, the two classes
            // differ in presets only by internalSeries.
            _shortDescription = "Schlitzdurchlass";
        }
    }
}
