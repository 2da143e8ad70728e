/*
 * Holds one DSXL product record for XML export, with each public property reading and writing a
 * protected field of the generic ExportDTO base. The base constructor sets the manufacturer first,
 * and this constructor then sets the series, ventilation type and short description. XmlSerializer
 * constructs the object through this constructor and then overwrites the defaults with any
 * matching elements.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// Serialized under the shared "product" root, like the other export types, so internalSeries
    /// identifies the series.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSXLExportDTO : ExportDTO<AirUnitsDTO, DSXLDataArrayDTO, DSXLAttributeDTO, DSXLVariableGeoDTO, DSXLAccessoryDTO>
    {
        #region Properties

        #region Export Properties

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
        /// Keeps its value in its own backing field, not in the base _componentType field.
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
        /// Excluded from XML, because longDescriptionCDATA writes this text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// The getter creates a CDATA node from a new XmlDocument each time, so the text is emitted
        /// without escaping. The setter stores the node's Value in longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get
            {
                var doc = new XmlDocument();
                return doc.CreateCDataSection(longDescription);
            }
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Produces an attributes element with one attribute child per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSXLAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSXLAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Mapped to the element name ventilationData.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSXLDataArrayDTO dataArray
        {
            get => _dataArray;
            set => _dataArray = value;
        }

        #endregion

        #region Export Properties CADGeometry

        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }

        /// <summary>
        /// Uses the same CDATA wrapping for the lineasBIM text, written as cadGeometry.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get
            {
                var doc = new XmlDocument();
                return doc.CreateCDataSection(lineasBIM);
            }
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<DSXLVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSXLExportDTO() : base()
        {
            // These fields are set after the base constructor has assigned the manufacturer.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSX";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
