/*
 * Turns one AUDIX product into XML rooted at a product element, using XmlSerializer attributes on
 * properties that read and write fields held in the generic ExportDTO base. Short strings become
 * plain child elements. The long description and the CAD geometry text are written as CDATA
 * sections. The attribute, accessory and variable lists each become a wrapper element with one
 * child per item. The constructor presets three values before any caller or deserializer assigns
 * anything.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// XmlSerializer ignores [Serializable]; the outer element name comes only from XmlRoot.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class AUDIXExportDTO : ExportDTO<AirUnitsDTO, AUDIXDataArrayDTO, AUDIXAttributeDTO, AUDIXVariableGeoDTO, AUDIXAccessoryDTO>
    {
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
        /// componentType is the only value kept in this class itself, in an auto-property, instead
        /// of in a base-class field.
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
        /// Left out of the XML so the text appears only once, through longDescriptionCDATA.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Every read builds a new CDATA node from longDescription, so characters such as &lt; and
        /// &amp; reach the output unescaped. On deserialization the node's Value is copied back
        /// into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Written as an attributes wrapper element holding one attribute child per list item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<AUDIXAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<AUDIXAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        [XmlElement("ventilationData")]
        public AUDIXDataArrayDTO dataArray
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
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<AUDIXVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// XmlSerializer calls this constructor before it reads any elements, so these defaults
        /// remain whenever the input omits them.
        /// </summary>
        public AUDIXExportDTO()
        {
            _typeVentilation = "L_SDL";
            _internalSeries = "AUDIX";
            _shortDescription = "Schlitzdurchlass";
        }
    }
}
