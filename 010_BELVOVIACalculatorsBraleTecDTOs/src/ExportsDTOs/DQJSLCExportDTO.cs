/*
 * Exposes the base ExportDTO state of one product series as XmlSerializer-ready properties under a
 * product root. String fields map one-to-one onto elements. The long description and the
 * cadGeometry text round-trip through CDATA wrapper properties that convert to and from the
 * ignored string properties. Attribute, accessory and geometry-variable lists, together with the
 * ventilation data object, fill the rest of the document. The constructor writes the series
 * identifiers into the base fields once base() has finished.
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
    /// The generic arguments fix the element types that the base-class collections and data array
    /// hold.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJSLCExportDTO : ExportDTO<AirUnitsDTO, DQJSLCDataArrayDTO, DQJSLCAttributeDTO, DQJSLCVariableGeoDTO, DQJSLCAccessoryDTO>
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
        /// Not tied to any base field, unlike the surrounding properties, so base-class code cannot
        /// see this value.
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
            // A throwaway XmlDocument is needed because CDATA nodes can only be created by a
            // document.
            get
            {
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // The section's text becomes the new longDescription; a missing section object throws
            // here.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DQJSLCAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        /// <summary>
        /// Serialized under the name ventilationData instead of the property name dataArray.
        /// </summary>
        [XmlElement("ventilationData")]
        public DQJSLCDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }
        /// <summary>
        /// Wrapped in an accessories element with one accessory child per item.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DQJSLCAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
                // The geometry text is wrapped the same way as the long description and written as
                // cadGeometry.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DQJSLCVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        #endregion


        #region Constructor
        /// <summary>
        /// Runs after base(), overwriting the base values of the three fields. Deserialization
        /// calls it too, before element values are applied.
        /// </summary>
        public DQJSLCExportDTO() : base()
        {
            _typeVentilation = "L_DRDL";
            _internalSeries = "DQJSLC";
            _shortDescription = "Dralldurchlass";
        }
        #endregion

    }
}
