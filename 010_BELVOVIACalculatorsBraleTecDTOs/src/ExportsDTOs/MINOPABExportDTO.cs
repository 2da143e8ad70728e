/*
 * Models one MINOPAB product for XmlSerializer, with a product element as the XML root. Most
 * public properties pass straight through to inherited fields, so the serializer and code working
 * on the base type share the same state. The long description and the CAD geometry text are held
 * as plain strings that the XML ignores, and each is exposed through a companion CDATA property.
 * The constructor presets the series, ventilation type and short description.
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
/// DTO class used to represent the MINOPAB model in an exported object model.
/// </summary>
/// <remarks>MINOPAB</remarks>
[XmlRoot("product")]
[System.Serializable]
public class MINOPABExportDTO : ExportDTO<AirUnitsDTO, MINOPABDataArrayDTO, MINOPABAttributeDTO, VariableGeoDTO, AccessoryDTO>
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
    /// This is an auto-property, so its value lives in this class rather than in an inherited
    /// field. It stays null unless something assigns it.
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
    /// Written under the longDescription element name in place of the ignored string, so markup in
    /// the text goes out inside CDATA instead of being escaped. Each read builds a throwaway
    /// XmlDocument, and the setter copies the text back into longDescription.
    /// </summary>
    [XmlElement("longDescription")]
    public XmlCDataSection longDescriptionCDATA
    {
        get => new XmlDocument().CreateCDataSection(longDescription);
        set => longDescription = value.Value;
    }
    /// <summary>
    /// Produces an attributes element holding one attribute child per list entry.
    /// </summary>
    [XmlArray]
    [XmlArrayItem("attribute")]
    public List<MINOPABAttributeDTO> attributes
    {
        get => _attributes;
        set => _attributes = value;
    }

    [XmlElement("ventilationData")]
    public MINOPABDataArrayDTO dataArray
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
    /// Uses the same CDATA pattern as longDescriptionCDATA, but the element is named cadGeometry
    /// and the value is stored in lineasBIM.
    /// </summary>
    [XmlElement("cadGeometry")]
    public XmlCDataSection lineasBIMCDATA
    {
        get => new XmlDocument().CreateCDataSection(lineasBIM);
        set => lineasBIM = value.Value;
    }
    #endregion

    #region constructor
    /// <summary>
    /// Initializes the exported MINOPAB model object with default values.
    /// </summary>
    public MINOPABExportDTO()
    {
        // XmlSerializer runs this constructor before it assigns properties. These defaults
        // therefore survive only when the incoming XML lacks the matching element.
        _typeVentilation = "L_DLDL";
        _internalSeries = "MINOPAB";
        _shortDescription = "Fußbodendurchlass";
    }
    #endregion
}
