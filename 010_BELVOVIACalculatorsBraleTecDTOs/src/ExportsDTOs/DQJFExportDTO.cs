/*
 * Maps a second product series onto the same product XML layout, reading and writing the base
 * ExportDTO fields through attributed pass-through properties. Free text and geometry text are
 * wrapped as CDATA on the way out and unwrapped into their plain string properties on the way in.
 * Attributes, ventilation data and geometry variables are serialized. The base is typed with the
 * shared AccessoryDTO, but the class exposes no accessory property, so its XML carries no
 * accessory list. The constructor sets the series defaults after the base constructor.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// Shares the product root with the other export classes, so the caller chooses this type
    /// explicitly when deserializing.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJFExportDTO : ExportDTO<AirUnitsDTO, DQJFDataArrayDTO, DQJFAttributeDTO, DQJFVariableGeoDTO, AccessoryDTO>
    {
        #region Properties with XmlElement as DataType string

        [XmlElement]
        public string manufacturer { get => _manufacturer ; set => _manufacturer = value; }
        [XmlElement]
        public string orderCode { get => _orderCode ; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { get => _internalSeries ; set => _internalSeries = value; }
        [XmlElement]
        public string typeVentilation { get => _typeVentilation ; set => _typeVentilation = value; }
        /// <summary>
        /// Kept in its own auto-property storage rather than a base field, and left null unless a
        /// caller sets it.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription { get => _shortDescription ; set => _shortDescription = value; }
        /// <summary>
        /// Not XmlSerializable, ignored by XmlSerializer
        /// </summary>
        [XmlIgnore]
        public string longDescription { get => _longDescription ; set => _longDescription = value; }
        /// <summary>
        /// Serialized and Deserialized as <see cref="System.Xml.XmlCDataSection"/> 
        /// </summary>
        [XmlElement("longDescription")]
        public System.Xml.XmlCDataSection longDescriptionCDATA
        {
            // Each read creates a new, unattached CDATA node from the current longDescription
            // text.
            get
            {
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // Deserialization lands here; the text is stored in the ignored string so only one
            // value backs both properties.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        /// <summary>
        /// Produces an attributes wrapper with one attribute child per entry; an empty list still
        /// yields the wrapper.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DQJFAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        [XmlElement("ventilationData")]
        public DQJFDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }


        /// <summary>
        /// Not XmlSerializable, ignored by XmlSerializer
        /// </summary>
        [XmlIgnore]
        public string lineasBIM { get => _lineasBIM ; set => _lineasBIM = value; }
        /// <summary>
        /// Serialized and Deserialized as <see cref="System.Xml.XmlCDataSection"/> 
        /// </summary>
        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            // Built on every access from lineasBIM, so changes to that string are reflected the
            // next time this is read.
            get
            {
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DQJFVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }
        #endregion

        #region Constructor
        /// <summary>
        /// The three defaults replace any values the base constructor assigned. Incoming XML
        /// overrides them again during deserialization.
        /// </summary>
        public DQJFExportDTO() : base()
        {
            _typeVentilation = "L_DRDL";
            _internalSeries = "DQJF";
            _shortDescription = "Deckendrallauslässe";
        }
        #endregion

    }
}
