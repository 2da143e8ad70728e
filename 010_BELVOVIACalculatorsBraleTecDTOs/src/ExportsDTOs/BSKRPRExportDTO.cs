/*
 * Turns one BSKRPR product into XML rooted at a product element, through XmlSerializer attributes
 * on properties that forward to fields of the generic ExportDTO base. Strings become child
 * elements, the long description and CAD geometry text become CDATA sections, and the attribute
 * and variable lists become wrapper elements. No accessories property is declared, although the
 * base type is closed over AccessoryDTO.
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
    [Serializable]
    [XmlRoot("product")]
    public class BSKRPRExportDTO : ExportDTO<AirUnitsDTO, BSKRPRDataArrayDTO, BSKRPRAttributeDTO, BSKRPRVariableGeoDTO, AccessoryDTO>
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
        /// Held in an auto-property of this class instead of in a base-class field like the other
        /// strings.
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
        /// Excluded so that the text is written only once, through the CDATA property below.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Each read wraps longDescription in a new CDATA node so markup characters stay unescaped.
        /// The setter copies the node's Value back.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Produces an attributes wrapper element with one attribute child per list item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<BSKRPRAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public BSKRPRDataArrayDTO dataArray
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

        /// <summary>
        /// Produces a cadGeometryVariables wrapper element with one variable child per item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<BSKRPRVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// These defaults are set before the deserializer reads any elements, so they stay when the
        /// XML omits those elements.
        /// </summary>
        public BSKRPRExportDTO()
        {
            _typeVentilation = "L_BSK";
            _internalSeries = "BSKRPR";
            _shortDescription = "Brandschutzklappe";
        }
    }
}
