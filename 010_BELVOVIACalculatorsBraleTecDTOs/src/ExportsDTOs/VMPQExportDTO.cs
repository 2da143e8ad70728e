/*
 * Models one VMPQ product for XmlSerializer, with a product element as the XML root. Public
 * properties mostly forward to inherited fields, so the XML and the base type always see the same
 * values. The long description and the CAD geometry text are held as ignored strings and
 * serialized through CDATA companions. Geometry variables are a serialized list, and the
 * constructor presets the series, ventilation type and short description.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs; 
/// <summary>
/// DTO class used to represent the VMPQ model in an exported object model.
/// </summary>
/// <remarks>VMPQ</remarks>
[XmlRoot("product")]
[System.Serializable]
public class VMPQExportDTO : ExportDTO<AirUnitsDTO, VMPQDataArrayDTO, VMPQAttributeDTO, VMPQVariableGeoDTO, AccessoryDTO>
{

    #region Properties
    [XmlElement]
    public string manufacturer
    {
        get => _manufacturer;
        set => _manufacturer = value;
    }

    [XmlElement]
    public string orderCode
    {
        get => _orderCode;
        set => _orderCode = value;
    }

    [XmlElement]
    public string internalSeries
    {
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
    /// This auto-property stores its value in this class instead of an inherited field. It stays
    /// null until assigned.
    /// </summary>
    [XmlElement]
    public string componentType
    {
        get;
        set;
    }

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
    /// Carries the ignored longDescription into XML under that element name as CDATA, so markup in
    /// the text is written without escaping. Reading it creates a new XmlDocument each time, and
    /// writing it copies the node's Value back.
    /// </summary>
    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
        get => new XmlDocument().CreateCDataSection(longDescription);
        set => longDescription = value.Value;
    }

    /// <summary>
    /// Written as an attributes element containing one attribute element per item.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<VMPQAttributeDTO> attributes
    {
        get => _attributes;
        set => _attributes = value;
    }

    [XmlElement("ventilationData")]
    public VMPQDataArrayDTO dataArray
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
    /// Applies the longDescriptionCDATA technique to lineasBIM, emitting it as the cadGeometry
    /// element.
    /// </summary>
    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
        get => new XmlDocument().CreateCDataSection(lineasBIM);
        set => lineasBIM = value.Value;
    }

    /// <summary>
    /// Written as a cadGeometryVariables element containing one variable element per item, backed
    /// by an inherited list field.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("variable")]
    public List<VMPQVariableGeoDTO> cadGeometryVariables
    {
        get => _VarialbleGeoDTO;
        set => _VarialbleGeoDTO = value;
    }
    #endregion

    #region constructor
    /// <summary>
    /// Initializes the exported VMPQ model object with default values.
    /// </summary>
    public VMPQExportDTO()
    {
        // XmlSerializer creates the object with this constructor before setting properties, so XML
        // content takes precedence over these presets.
        _internalSeries = "VMPQ";
        _typeVentilation = "L_VSR";
        _shortDescription = "Volumenstromregler";
    }
    #endregion
}
