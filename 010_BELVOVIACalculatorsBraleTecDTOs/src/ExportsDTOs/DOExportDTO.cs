/*
 * Turns a DO product into an XML product element. Each element is read from and written to fields
 * kept in the generic ExportDTO base. The forwarding properties add no logic, and componentType is
 * the single value with storage in this class. The long description and CAD geometry are
 * serialized as CDATA through companion properties, while their plain string forms are ignored by
 * the serializer. The constructor's preset series, ventilation type and short description stay in
 * place until a deserialized document provides its own.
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
public class DOExportDTO : ExportDTO<AirUnitsDTO, DODataArrayDTO, DOAttributeDTO, DOVariableGeoDTO, DOAccessoryDTO>
{
    // Constructor
    public DOExportDTO() : base()
    {
        // These assignments follow the base constructor, so they overwrite the base's values for
        // these fields.
        _typeVentilation = "L_DRDL";
        _internalSeries = "DO";
        _shortDescription = "Deckendrallauslässe";
    }

    // Propiedades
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
        // A new XmlDocument per get supplies the CDATA node, which puts the description into the
        // XML as unescaped character data.
        get { return new XmlDocument().CreateCDataSection(longDescription); }
        set { longDescription = value.Value; }
    }


    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<DOAttributeDTO> attributes
    {
        get { return _attributes; }
        set { _attributes = value; }
    }

    [XmlElement("ventilationData")]
    public DODataArrayDTO dataArray
    {
        get { return _dataArray; }
        set { _dataArray = value; }
    }

    [XmlArray]
    [XmlArrayItem("accessory")]
    public List<DOAccessoryDTO> accessories
    {
        // Forwards to the base field _accesories. The serializer nests each entry as an accessory
        // element.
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
        // Only the CDATA node's Value is kept on read, landing in the base field through
        // lineasBIM.
        set { lineasBIM = value.Value; }
    }

    [XmlArray]
    [XmlArrayItem("variable")]
    public List<DOVariableGeoDTO> cadGeometryVariables
    {
        get { return _VarialbleGeoDTO; }
        set { _VarialbleGeoDTO = value; }
    }
}
