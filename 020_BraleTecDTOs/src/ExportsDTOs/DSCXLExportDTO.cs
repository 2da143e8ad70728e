/*
 * Holds one DSCXL product record for XML serialization, exposing the protected fields of the
 * generic ExportDTO base as public properties. The base constructor sets the manufacturer first,
 * and then this class sets the series, ventilation type and short description. On deserialization
 * the parameterless constructor runs first, and any matching XML elements then replace those
 * defaults.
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
    /// The root element name "product" is shared by all export types, so only internalSeries
    /// distinguishes the series.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCXLExportDTO : ExportDTO<AirUnitsDTO, DSCXLDataArrayDTO, DSCXLAttributeDTO, DSCXLVariableGeoDTO, DSCXLAccessoryDTO>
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
        /// Backed by its own compiler-generated field, not by the base _componentType field.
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
        /// Not serialized directly, because longDescriptionCDATA writes this text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// The getter creates a CDATA node from a temporary XmlDocument, so the text is written
        /// verbatim instead of escaped. The setter takes the node's Value and stores it in
        /// longDescription.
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
        /// Serialized as an attributes container with one attribute element per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSCXLAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSCXLAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Emitted under the element name ventilationData.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSCXLDataArrayDTO dataArray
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
        /// Uses the same CDATA technique for the lineasBIM text, under the element name
        /// cadGeometry.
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
        public List<DSCXLVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSCXLExportDTO() : base()
        {
            // These defaults are applied after the base constructor has already set the
            // manufacturer.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSCXL";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
