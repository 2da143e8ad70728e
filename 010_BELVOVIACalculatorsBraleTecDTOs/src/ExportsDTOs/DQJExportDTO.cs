/*
 * Shapes one product series for XML export by exposing fields kept in the generic ExportDTO base
 * as public properties marked up for XmlSerializer. Short text values become plain elements. The
 * long description and the geometry text go out as CDATA through paired wrapper properties. The
 * attribute, accessory and geometry-variable lists are wrapped in list elements beside the
 * ventilation data block. The constructor presets the series identifiers after the base
 * constructor has run, and both writing and reading pass through these same properties.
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
    /// Every export class in this folder uses product as its root, so the root name alone does not
    /// say which class a document belongs to; the reader must pick the type.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DQJExportDTO : ExportDTO<AirUnitsDTO, DQJDataArrayDTO, DQJAttributeDTO, DQJVariableGeoDTO, DQJAccessoryDTO>
    {
        #region Properties with XmlElement as DataType string

        /// <summary>
        /// An unnamed XmlElement takes the property name, and a null value writes no element.
        /// </summary>
        [XmlElement]
        public string manufacturer { get => _manufacturer ; set => _manufacturer = value; }
        [XmlElement]
        public string orderCode { get => _orderCode ; set => _orderCode = value; }
        [XmlElement]
        public string internalSeries { get => _internalSeries ; set => _internalSeries = value; }
        [XmlElement]
        public string typeVentilation { get => _typeVentilation ; set => _typeVentilation = value; }
        /// <summary>
        /// An auto-property with its own storage, so unlike its neighbours it shares no field with
        /// the base class.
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
                // A fresh XmlDocument serves only to create the node; the section is never
                // attached to it.
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // Reading copies the CDATA text back into longDescription; a null section throws on
            // the Value access.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        /// <summary>
        /// Written as an attributes wrapper holding one attribute element per list item.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DQJAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
                
        /// <summary>
        /// Air data collection
        /// </summary>
        [XmlElement("ventilationData")]
        public DQJDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }
        /// <summary>
        /// Accessories list
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DQJAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
                // Same pattern as the long description, but under a cadGeometry element.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DQJVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        #endregion

        #region Constructor
        /// <summary>
        /// base() runs first, so these assignments overwrite whatever it stored in the three
        /// fields. XmlSerializer also uses this constructor, and values read from the XML then
        /// replace the defaults.
        /// </summary>
        public DQJExportDTO() : base()
        {
            _typeVentilation = "L_DRDL";
            _internalSeries = "DQJ";
            _shortDescription = "Deckendrallauslässe";
        }
        #endregion

    }
}
