/*
 * Turns the generic ExportDTO base of one series into a product XML document through public
 * properties that forward to base fields. The string fields become elements, and the long
 * description and geometry text are written as CDATA by wrapper properties that convert from and
 * to the ignored string properties. Ventilation data, attributes, accessories and geometry
 * variables complete the element set. The constructor seeds the type code, series name and short
 * description into the base fields after base() runs. This type uses a different type code and
 * description from the other series.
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
    /// The product root is shared with the other export classes, so the deserializer's chosen type
    /// decides how the content is read.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSAExportDTO : ExportDTO<AirUnitsDTO, DSADataArrayDTO, DSAAttributeDTO, DSAVariableGeoDTO, DSAAccessoryDTO>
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
        /// This value is stored locally in an auto-property, with no link to the base-class fields.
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
                // A new document is used only to create the node; nothing else is kept from it.
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // Sets longDescription from the CDATA text; a null section would fail on the Value
            // access.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists


        /// <summary>
        /// Emitted as an attributes wrapper containing one attribute element per item.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DSAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }
        [XmlElement("ventilationData")]
        public DSADataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }
        /// <summary>
        /// One accessory element per list item, all inside an accessories wrapper.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DSAAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
                // The geometry string is wrapped into a new CDATA node each time this property is
                // read.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DSAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        #endregion

        #region Constructor
        /// <summary>
        /// These three assignments follow base() and overwrite its values for those fields; any
        /// values read from XML are applied afterwards.
        /// </summary>
        public DSAExportDTO() : base()
        {
            _typeVentilation = "L_WWD";
            _internalSeries = "DSA";
            _shortDescription = "Weitwurfdüse";
        }
        #endregion

    }
}
