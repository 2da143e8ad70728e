/*
 * Turns one 4DE product into XML rooted at a product element, with XmlSerializer attributes on
 * properties that forward to fields of the generic ExportDTO base. Strings become child elements,
 * longDescription and lineasBIM become CDATA sections, and the attribute, accessory and variable
 * lists become wrapper elements with per-item children. The constructor sets the series,
 * ventilation type and short description before any other assignment.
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
    public class _4DEExportDTO : ExportDTO<AirUnitsDTO, _4DEDataArrayDTO, _4DEAttributeDTO, _4DEVariableGeoDTO, _4DEAccessoryDTO>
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
        /// Unlike the other strings here, this one is stored in an auto-property of this class, not
        /// in a base-class field.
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
        /// Builds a new CDATA node from longDescription on each read so that &lt; and &amp; are not
        /// escaped. The setter stores the node's Value back into the ignored string.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }
        
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<_4DEAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public _4DEDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }

        /// <summary>
        /// Written as an accessories wrapper element with one accessory child per item, and
        /// declared after dataArray.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<_4DEAccessoryDTO> accessories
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

        /// <summary>
        /// This is the only route by which lineasBIM reaches the XML, as cadGeometry CDATA.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<_4DEVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// The internal series is set to 4DE, without the leading underscore of the class name.
        /// These values stay in place when deserialized XML lacks the matching elements, because
        /// this constructor runs first.
        /// </summary>
        public _4DEExportDTO()
        {
            _typeVentilation = "L_DLDL";
            _internalSeries = "4DE";
            _shortDescription = "Deckenimpulsauslässe";
        }
    }
}
