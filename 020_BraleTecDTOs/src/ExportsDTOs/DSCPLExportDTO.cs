/*
 * Holds one DSCPL product record for XML export, with each public property backed by a protected
 * field of the generic ExportDTO base. The base constructor sets the manufacturer first, and this
 * constructor then fills the series, ventilation type and short description. XmlSerializer builds
 * the object through this constructor and then assigns the elements it finds, which replace these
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
    /// All export types serialize under the same "product" root, so the series must be read from
    /// internalSeries.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCPLExportDTO : ExportDTO<AirUnitsDTO, DSCPLDataArrayDTO, DSCPLAttributeDTO, DSCPLVariableGeoDTO, DSCPLAccessoryDTO>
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
        /// This auto-property keeps its value apart from the base _componentType field.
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
        /// Kept out of the XML, because longDescriptionCDATA carries the same text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// A new XmlDocument is created on every read only to produce a CDATA node, so the
        /// description is emitted without entity escaping. Setting the property copies the node's
        /// Value into longDescription.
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
        /// Produces an attributes element with an attribute child for each list item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSCPLAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSCPLAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Renamed to ventilationData in the XML output.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSCPLDataArrayDTO dataArray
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
        /// Performs the same CDATA wrapping for the lineasBIM text, written as the cadGeometry
        /// element.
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
        public List<DSCPLVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSCPLExportDTO() : base()
        {
            // Assigns the protected fields directly after the base constructor has set the
            // manufacturer.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSCPL";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
