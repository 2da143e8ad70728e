/*
 * Turns one BSKRPREU product into XML rooted at product, with XmlSerializer attributes on
 * properties backed by fields of the generic ExportDTO base. Short strings map to plain elements,
 * longDescription and lineasBIM are emitted as CDATA, and the attribute and variable lists are
 * wrapped with one child per entry. This class declares no accessories property, even though the
 * base is closed over AccessoryDTO.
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
    public class BSKRPREUExportDTO : ExportDTO<AirUnitsDTO, BSKRPREUDataArrayDTO, BSKRPREUAttributeDTO, BSKRPREUVariableGeoDTO, AccessoryDTO>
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
        /// Unlike the neighbouring strings, this value lives in an auto-property of this class, not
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
        /// Creates a new CDATA node from longDescription on every read, leaving characters such as
        /// &lt; and &amp; unescaped. Reading XML back stores the node text in longDescription,
        /// which is ignored so the text is not written twice.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<BSKRPREUAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// Serialized under the element name ventilationData rather than dataArray.
        /// </summary>
        [XmlElement("ventilationData")]
        public BSKRPREUDataArrayDTO dataArray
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
        /// Carries lineasBIM into the cadGeometry element as CDATA, building a new XmlDocument for
        /// each read.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<BSKRPREUVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// XmlSerializer calls this constructor before assigning properties, so these values remain
        /// whenever the XML does not override them.
        /// </summary>
        public BSKRPREUExportDTO()
        {
            _typeVentilation = "L_BSK";
            _internalSeries = "BSKRPREU";
            _shortDescription = "Brandschutzklappe";
        }
    }
}
