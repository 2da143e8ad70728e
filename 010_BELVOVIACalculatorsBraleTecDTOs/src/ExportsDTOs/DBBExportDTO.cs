/*
 * Presents a DBB product as an XML product record, forwarding each element to a field stored in
 * the generic ExportDTO base. componentType is the only member that keeps its own value here.
 * Free-text description and CAD geometry strings are excluded from direct serialization and
 * instead leave and enter the XML as CDATA sections. Attributes, accessories and geometry
 * variables each go into a wrapper element with named items. Constructor defaults apply first and
 * are overwritten by whatever matching elements a deserialized document supplies.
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
namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;

[Serializable]
[XmlRoot("product")]
public class DBBExportDTO : ExportDTO<AirUnitsDTO, DBBDataArrayDTO, DBBAttributeDTO, DBBVariableGeoDTO, DBBAccessoryDTO>
{
    #region Propiedades
    [XmlElement]
    public string manufacturer
    {
        get { return _manufacturer; }
        set { _manufacturer = value; }
    }
    
    [XmlElement]
    public string orderCode
    {
        get { return _orderCode; }
        set { _orderCode = value; }
    }

    [XmlElement]
    public string internalSeries
    {
        get { return _internalSeries; }
        set { _internalSeries = value; }
    }

    [XmlElement]
    public string typeVentilation
    {
        get { return _typeVentilation; }
        set { _typeVentilation = value; }
    }
    
    [XmlElement]
    public string componentType { get; set; }

    [XmlElement]
    public string shortDescription
    {
        get { return _shortDescription; }
        set { _shortDescription = value; }
    }

    [XmlIgnore]
    public string longDescription
    {
        get { return _longDescription; }
        set { _longDescription = value; }
    }

    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
        // The CDATA node comes from a throwaway XmlDocument built per access, which keeps the text
        // out of entity escaping on output.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        // On deserialization only the node's Value string is copied into the base field through
        // longDescription.
        set { longDescription = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DBBAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DBBDataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DBBAccessoryDTO> accessories
    {
        // Writes the base field _accesories as an accessories element with one accessory child per
        // entry.
        get { return _accesories; }
        set { _accesories = value; }
    }

    [XmlIgnore]
    public string lineasBIM
    {
        get { return _lineasBIM; }
        set { _lineasBIM = value; }
    }

    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
        get { return new XmlDocument().CreateCDataSection(lineasBIM); }
        set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DBBVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }

    #endregion

    #region Constructor
    public DBBExportDTO() : base()
    {
        // Set after the base constructor has run, so these defaults win over anything the base
        // assigned.
        _typeVentilation = "L_DLDL";
        _internalSeries = "DBB";
        _shortDescription = "Deckenluftdurchlass";
    }   
    #endregion
}
