/*
 * Maps one product of the JK series to an XML document rooted at a product element, for use with
 * XmlSerializer. Most properties read and write fields inherited from the generic ExportDTO base.
 * The long description and geometry text are kept as strings and serialized as CDATA through
 * paired wrapper properties. The constructor sets the series defaults.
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
    public class JKExportDTO : ExportDTO<AirUnitsDTO, JKDataArrayDTO, JKAttributeDTO, JKVariableGeoDTO, AccessoryDTO>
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
        /// Owns its own storage and has no default, so it is left out of the XML while null.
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
        /// Excluded from the XML because longDescriptionCDATA writes the same text.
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
                // Emits the text as CDATA so characters like < and & are not escaped; each read
                // creates a throwaway XmlDocument to make the node.
                return new XmlDocument().CreateCDataSection(longDescription);
            }
            set
            {
                // On load the CDATA node's Value is copied back into the plain string.
                longDescription = value.Value;
            }
        }

        /// <summary>
        /// Written as an attributes wrapper holding one attribute child per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<JKAttributeDTO> attributes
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
        public JKDataArrayDTO dataArray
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
        /// Carries lineasBIM as a cadGeometry CDATA element, since lineasBIM itself is ignored.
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
        public List<JKVariableGeoDTO> cadGeometryVariables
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
        public JKExportDTO()
        {
            // XmlSerializer calls this constructor first, so a loaded document overrides these
            // values only where it contains the elements.
            _typeVentilation = "L_JKL";
            _internalSeries = "JK";
            _shortDescription = "Jalousieklappe";
        }
    }
}
