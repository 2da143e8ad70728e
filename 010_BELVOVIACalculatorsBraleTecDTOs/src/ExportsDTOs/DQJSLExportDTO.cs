/*
 * Presents one product series in the shared product XML shape by forwarding each property to a
 * field of the generic ExportDTO base. The long description and the cadGeometry text are emitted
 * as CDATA by wrapper properties that build a node from the plain string on read and copy the node
 * text back on write. Lists of attributes, accessories and geometry variables are wrapped in
 * container elements, and the data array becomes ventilationData. Defaults for the series
 * identifiers come from the constructor, applied after base().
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
    /// Uses the same product root as its sibling classes, so the target type must be known before
    /// reading.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJSLExportDTO : ExportDTO<AirUnitsDTO, DQJSLDataArrayDTO, DQJSLAttributeDTO, DQJSLVariableGeoDTO, DQJSLAccessoryDTO>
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
        /// The only string property here that is an auto-property, so its value lives in this class
        /// and not in a base field.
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
            get
            {
                // The document exists only to create the CDATA node and is discarded with each
                // read.
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // The incoming CDATA text is routed into longDescription, the string the rest of the
            // code reads; a null section throws.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        /// <summary>
        /// An attributes container element with one attribute child per item; a null list writes
        /// nothing.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DQJSLAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        [XmlElement("ventilationData")]
        public DQJSLDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }
        /// <summary>
        /// Items are wrapped in an accessories element, each item named accessory.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DQJSLAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
            get
            {
                // Works like longDescriptionCDATA but for the geometry text, serialized under
                // cadGeometry.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DQJSLVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }


        #endregion

        #region Constructor
        /// <summary>
        /// Because base() completes first, these values replace anything it set; values read from
        /// XML replace them in turn.
        /// </summary>
        public DQJSLExportDTO() : base()
        {
            _typeVentilation = "L_DRDL";
            _internalSeries = "DQJSL";
            _shortDescription = "Dralldurchlass";
        }
        #endregion

    }
}
