/*
 * Turns one BKPEN product into XML under a product root, using XmlSerializer attributes on
 * properties that forward to fields in the generic ExportDTO base. Strings are written as simple
 * elements, free text and CAD geometry as CDATA sections, and the attribute and variable lists as
 * wrapper elements with per-item children. No accessories property exists here, although the base
 * type is closed over AccessoryDTO.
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
    public class BKPENExportDTO : ExportDTO<AirUnitsDTO, BKPENDataArrayDTO, BKPENAttributeDTO, BKPENVariableGeoDTO, AccessoryDTO>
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

        /// <summary>
        /// componentType is declared before typeVentilation here, which is the reverse of the other
        /// export classes. It is an auto-property held in this class rather than a base field.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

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

        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Each get wraps longDescription in a freshly created CDATA node so its markup is not
        /// escaped. Each set stores the node's Value back into the ignored string property.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<BKPENAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public BKPENDataArrayDTO dataArray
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
        /// lineasBIM reaches the cadGeometry element only through this wrapper. A new XmlDocument
        /// is created on every get just to produce the node.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<BKPENVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// Because XmlSerializer calls this constructor before filling properties, these defaults
        /// survive when the input omits them.
        /// </summary>
        public BKPENExportDTO()
        {
            _typeVentilation = "L_BSK";
            _internalSeries = "BKPEN";
            _shortDescription = "Brandschutzklappe";
        }
    }
}
