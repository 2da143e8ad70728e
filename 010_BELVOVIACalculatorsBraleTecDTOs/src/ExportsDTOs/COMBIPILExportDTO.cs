/*
 * Turns one COMBIPIL product into XML rooted at a product element, using XmlSerializer attributes
 * on properties that read and write fields of the generic ExportDTO base. Short strings become
 * plain elements. The long description and CAD geometry text are emitted as CDATA sections. The
 * attribute, accessory and variable lists become wrapper elements holding one child per item. The
 * constructor presets the series, ventilation type and short description before any other value is
 * assigned.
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
    public class COMBIPILExportDTO : ExportDTO<AirUnitsDTO, COMBIPILDataArrayDTO, COMBIPILAttributeDTO, COMBIPILVariableGeoDTO, COMBIPILAccessoryDTO>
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
        /// componentType is kept in this class's own auto-property, not in a base-class field.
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
        /// A fresh CDATA node is built from longDescription on every read so its markup is not
        /// escaped. On deserialization the node's Value is written back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<COMBIPILAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlElement("ventilationData")]
        public COMBIPILDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }

        /// <summary>
        /// Declared after dataArray here, whereas the AUDIX export declares its accessories before
        /// dataArray. Each item is written as an accessory child.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<COMBIPILAccessoryDTO> accessories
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
        /// The XmlIgnore'd lineasBIM text is written as cadGeometry CDATA through this wrapper,
        /// with a new XmlDocument created on each get.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA 
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<COMBIPILVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        /// <summary>
        /// XmlSerializer calls this constructor first, so these defaults remain when the input
        /// lacks the matching elements.
        /// </summary>
        public COMBIPILExportDTO()
        {
            _typeVentilation = "L_DRDL";
            _internalSeries = "COMBIPIL";
            _shortDescription = "Deckendrallauslässe";
        }
    }
}
