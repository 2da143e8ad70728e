/*
 * Holds one DSX product record for XML serialization, exposing the protected fields of the generic
 * ExportDTO base as public properties. Construction first runs the base constructor, which sets
 * the manufacturer, and then sets the series, ventilation type and short description. During
 * deserialization, elements present in the XML replace these defaults after construction.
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
    /// The "product" root is common to all export types, so internalSeries carries the series
    /// identity.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSXExportDTO : ExportDTO<AirUnitsDTO, DSXDataArrayDTO, DSXAttributeDTO, DSXVariableGeoDTO, DSXAccessoryDTO>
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
        /// This auto-property does not share storage with the base _componentType field.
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
        /// Ignored by the serializer, because longDescriptionCDATA emits this text.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        /// <summary>
        /// Each get wraps the description in a CDATA node from a throwaway XmlDocument, so its
        /// markup is written literally. Deserialization passes the node in, and its Value is stored
        /// as the plain string.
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
        /// Serialized as an attributes wrapper with an attribute element per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<DSXAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<DSXAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// The data array is written as ventilationData.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSXDataArrayDTO dataArray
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
        /// Uses the same CDATA round trip for lineasBIM, under the element name cadGeometry.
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
        public List<DSXVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #endregion

        #region Constructor

        public DSXExportDTO() : base()
        {
            // Runs after the base constructor, which has already set the manufacturer.
            _typeVentilation = "L_SDL";
            _internalSeries = "DSX";
            _shortDescription = "Schlitzdurchlass";
        }

        #endregion
    }
}
