/*
 * Binds one product series to the common product XML export format through properties that read
 * and write fields of the generic ExportDTO base. The long description and the geometry text are
 * emitted as CDATA by wrapper properties, and their plain string twins are excluded from
 * serialization. The attribute and accessory lists, the ventilation data object and the geometry
 * variables complete the document. Series defaults are assigned in the constructor after base().
 * This series shares its type code and short description with DSCExportDTO but has its own series
 * name.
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
    /// The product root matches the other export classes, so the caller must pick this type
    /// explicitly when reading.
    /// </summary>
    [Serializable]
    [XmlRoot("product")]
    public class DSCLExportDTO : ExportDTO<AirUnitsDTO, DSCLDataArrayDTO, DSCLAttributeDTO, DSCLVariableGeoDTO, DSCLAccessoryDTO>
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
        /// The only auto-property among the string fields, so it has no counterpart in the base
        /// class.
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
                // The document only creates the node, and the returned section is not attached to
                // it.
                System.Xml.XmlDocument longDescriptionDoc = new System.Xml.XmlDocument();
                return longDescriptionDoc.CreateCDataSection(longDescription);
            }
            // Copies the section text into longDescription; a missing section object fails here.
            set { longDescription = value.Value; }
        }

        #endregion

        #region Properties with Arrays and Lists

        /// <summary>
        /// An attributes wrapper with one attribute element per item; a null list produces no
        /// wrapper.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("attribute")]
        public List<DSCLAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Each accessory is written as an accessory element inside an accessories wrapper.
        /// </summary>
        [XmlArray()]
        [XmlArrayItem("accessory")]
        public List<DSCLAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

        [XmlElement("ventilationData")]
        public DSCLDataArrayDTO dataArray { get => _dataArray ; set => _dataArray = value; }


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
                // Mirrors the long description wrapper, but draws its text from lineasBIM and
                // writes it as cadGeometry.
                System.Xml.XmlDocument lineasBIMDoc = new System.Xml.XmlDocument();
                return lineasBIMDoc.CreateCDataSection(lineasBIM);
            }
            set { lineasBIM = value.Value; }
        }

        [XmlArray()]
        [XmlArrayItem("variable")]
        public List<DSCLVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        #endregion
        #region Constructor
        /// <summary>
        /// base() runs first, so these defaults override its values, and XML input overrides them
        /// in turn.
        /// </summary>
        public DSCLExportDTO() : base()
        {
            _typeVentilation = "L_SDL";
            _internalSeries = "DSCL";
            _shortDescription = "Schlitzdurchlass";
        }
        #endregion

    }
}
