/*
 * Turns one BKAEN product into XML rooted at a product element, through XmlSerializer attributes
 * on properties backed by fields of the generic ExportDTO base. Plain strings become child
 * elements, the long description and the CAD geometry text go out as CDATA sections, and the
 * attribute and variable lists become wrapper elements. No accessories property is declared, so
 * this class writes no accessory list even though its base is closed over AccessoryDTO.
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
    public class BKAENExportDTO : ExportDTO<AirUnitsDTO, BKAENDataArrayDTO, BKAENAttributeDTO, BKAENVariableGeoDTO, AccessoryDTO>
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
        /// Stored in a compiler-generated field of this class, unlike the other exported strings,
        /// which forward to base-class fields.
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
        /// A new CDATA node is made from longDescription on each read, which keeps markup
        /// characters unescaped. The setter copies the parsed text back, and longDescription itself
        /// is excluded from the XML to avoid a duplicate element.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<BKAENAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// The data array is renamed to ventilationData in the XML.
        /// </summary>
        [XmlElement("ventilationData")]
        public BKAENDataArrayDTO dataArray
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
        public List<BKAENVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// The deserializer runs this constructor first, so these three defaults remain when the
        /// XML lacks the matching elements.
        /// </summary>
        public BKAENExportDTO()
        {
            _typeVentilation = "L_BSK";
            _internalSeries = "BKAEN";
            _shortDescription = "Brandschutzklappe";
        }
    }
}
