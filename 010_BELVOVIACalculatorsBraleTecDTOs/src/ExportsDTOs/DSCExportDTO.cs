/*
 * Serializes one product series to the product XML layout by mapping each public property onto a
 * field of the generic ExportDTO base. Text fields become elements. The long description and
 * geometry text go through CDATA wrapper properties, and the plain string versions are hidden from
 * the serializer so the element names do not collide. Attribute and accessory lists, the
 * ventilationData object and the geometry-variable list make up the structured part. The
 * constructor sets the series defaults, and XML values replace them when the object is read back.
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
    /// Has the same product root as the other export classes, so documents are distinguished only
    /// by the type the caller deserializes into.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCExportDTO : ExportDTO<AirUnitsDTO, DSCDataArrayDTO, DSCAttributeDTO, DSCVariableGeoDTO, DSCAccessoryDTO>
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
        /// Backed by its own auto-property storage rather than a base field, so only this class
        /// holds the value.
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
                // The XmlDocument only creates the CDATA node and is discarded once the node is
                // returned.
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // The text of the incoming section becomes longDescription; a null section throws.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        /// <summary>
        /// Written as an attributes element that wraps one attribute entry per item.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DSCAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DSCAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }
        /// <summary>
        /// Written under the element name ventilationData rather than dataArray.
        /// </summary>
        [XmlElement("ventilationData")]
        public DSCDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }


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
                // Builds a new CDATA node from lineasBIM on each read, as the long description
                // wrapper does.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DSCVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        #endregion

        #region Constructor
        /// <summary>
        /// Runs after base() and replaces its values for the three fields; deserialized values then
        /// overwrite these defaults.
        /// </summary>
        public DSCExportDTO() : base()
        {
            _typeVentilation = "L_SDL";
            _internalSeries = "DSC";
            _shortDescription = "Schlitzdurchlass";
        }
        #endregion

    }
}
