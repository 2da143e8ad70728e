/*
 * Holds one DSC product record for XML serialization, exposing the protected fields of the generic
 * ExportDTO base as public properties. The base constructor sets the manufacturer first, and this
 * constructor then sets the series, ventilation type and short description. During deserialization
 * these defaults stay in place unless the XML carries the same elements.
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
    /// The root element is "product", shared with the other export types, so the internalSeries
    /// element is what tells them apart.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCExportDTO : ExportDTO<AirUnitsDTO, DSCDataArrayDTO, DSCAttributeDTO, DSCVariableGeoDTO, DSCAccessoryDTO>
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
        /// The value lives in this auto-property's own backing field, separate from the base
        /// _componentType field.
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
        /// Ignored by the serializer, because longDescriptionCDATA writes the same text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Each get builds a CDATA node from a fresh XmlDocument, so characters such as &lt; and
        /// &amp; pass through unescaped. The setter stores the node's Value text back into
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
        /// Serialized as an attributes element containing one attribute element per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSCAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSCAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// The data array appears in XML as ventilationData.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSCDataArrayDTO dataArray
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
        /// Uses the same CDATA round trip as longDescriptionCDATA and writes lineasBIM under the
        /// name cadGeometry.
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
        public List<DSCVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSCExportDTO() : base()
        {
            // Runs after the base constructor, so the manufacturer is already set when these
            // defaults are assigned.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSC";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
