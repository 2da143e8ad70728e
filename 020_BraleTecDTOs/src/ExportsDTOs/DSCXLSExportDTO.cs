/*
 * Holds one DSCXLS product record for XML export, with public properties mapped onto the protected
 * fields of the generic ExportDTO base. The base constructor sets the manufacturer, and this
 * constructor then sets the series, ventilation type and short description. When XmlSerializer
 * reads a document, it constructs the object first and then assigns the elements present,
 * replacing any of these defaults.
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
    /// Every export type here shares the "product" root, so internalSeries is what identifies the
    /// series.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCXLSExportDTO : ExportDTO<AirUnitsDTO, DSCXLSDataArrayDTO, DSCXLSAttributeDTO, DSCXLSVariableGeoDTO, DSCXLSAccessoryDTO>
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
        /// Stores its value independently of the base _componentType field.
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
        /// Skipped by the serializer, because longDescriptionCDATA writes this text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// A CDATA node is built from a new XmlDocument on each get, so reserved XML characters in
        /// the description are not escaped. The setter pulls the node's Value back into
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
        /// Written as an attributes element holding one attribute child per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSCXLSAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSCXLSAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Appears in the XML as ventilationData.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSCXLSDataArrayDTO dataArray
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
        /// Uses the same CDATA wrapping as longDescriptionCDATA, applied to lineasBIM and written
        /// as cadGeometry.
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
        public List<DSCXLSVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSCXLSExportDTO() : base()
        {
            // The base constructor has already set the manufacturer when these field defaults are
            // assigned.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSCXLS";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
