/*
 * Maps one product of the HK series to an XML document rooted at a product element, for use with
 * XmlSerializer. Most properties read and write fields inherited from the generic ExportDTO base.
 * The long description and geometry text are held as strings and emitted as CDATA through paired
 * wrapper properties. The constructor sets the series defaults.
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
    public class HKExportDTO : ExportDTO<AirUnitsDTO, HKDataArrayDTO, HKAttributeDTO, HKVariableGeoDTO, AccessoryDTO>
    {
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

        /// <summary>
        /// Has its own storage and no default, so XmlSerializer omits it while it is null.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get { return _shortDescription; }
            set { _shortDescription = value; }
        }

        /// <summary>
        /// Ignored so the text is written only once, by longDescriptionCDATA.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get { return _longDescription; }
            set { _longDescription = value; }
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                // Returns the text as a CDATA node so markup characters are written as-is; a new
                // XmlDocument is created on every read only to build that node.
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                // During a load the serializer supplies the node, and its Value is copied into the
                // plain string.
                longDescription = value.Value;
            }
        }

        /// <summary>
        /// Written as an attributes wrapper with one attribute child per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<HKAttributeDTO> attributes
        {
            get
            {
                return _attributes;
            }
            set
            {
                _attributes = value;
            }
        }

        [XmlElement("ventilationData")]
        public HKDataArrayDTO dataArray
        {
            get { return _dataArray; }
            set { _dataArray = value; }
        }

        [XmlIgnore]
        public string lineasBIM
        {
            get { return _lineasBIM; }
            set { _lineasBIM = value; }
        }

        /// <summary>
        /// Ignored string above is written here as a cadGeometry CDATA element.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get
            {
                return new XmlDocument().CreateCDataSection(lineasBIM);
            }
            set
            {
                lineasBIM = value.Value;
            }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<HKVariableGeoDTO> cadGeometryVariables
        {
            get
            {
                return _VarialbleGeoDTO;
            }
            set
            {
                _VarialbleGeoDTO = value;
            }
        }

        // Constructor with the type of vent and internal series instauciate
        public HKExportDTO()
        {
            // Runs before deserialization sets properties, so these defaults remain only when the
            // document lacks the matching elements.
            _typeVentilation = "L_JKL";
            _internalSeries = "HK";
            _shortDescription = "Jalousieklappe";
        }
    }
}
