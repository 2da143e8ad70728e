/*
 * Represents a PUSH product for XML export with product as the root, binding the ExportDTO base to
 * AirUnitsDTO, PUSHDataArrayDTO, PUSHAttributeDTO, PUSHVariableGeoDTO and AccessoryDTO. Its string
 * properties are thin wrappers over inherited fields. Two of them, longDescription and lineasBIM,
 * reach the XML only through CDATA companion properties. Lists and the data array are re-declared
 * with new to fix their element names.
 */
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using BraleTec.Model.DTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class PUSHExportDTO : ExportDTO<AirUnitsDTO, PUSHDataArrayDTO, PUSHAttributeDTO, PUSHVariableGeoDTO, AccessoryDTO>
    {
        /// <summary>
        /// Forwards to the inherited _manufacturer field. It has no default, so it is null, and
        /// omitted from output, until set.
        /// </summary>
        [XmlElement]
        public string manufacturer
        {
            get
            {
                return _manufacturer;
            }
            set
            {
                _manufacturer = value;
            }
        }
        [XmlElement]
        public string orderCode
        {
            get
            {
                return _orderCode;
            }
            set
            {
                _orderCode = value;
            }
        }

        [XmlElement]
        public string internalSeries
        {
            get
            {
                return _internalSeries;
            }
            set
            {
                _internalSeries = value;
            }
        }

        [XmlElement]
        public string typeVentilation
        {
            get
            {
                return _typeVentilation;
            }
            set
            {
                _typeVentilation = value;
            }
        }
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get
            {
                return _shortDescription;
            }
            set
            {
                _shortDescription = value;
            }
        }

        /// <summary>
        /// Kept out of XML by XmlIgnore; longDescriptionCDATA writes the same text under the
        /// longDescription name.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get
            {
                return _longDescription;
            }
            set
            {
                _longDescription = value;
            }
        }

        /// <summary>
        /// Every read builds a new XmlDocument and CDATA node from longDescription. Writing takes
        /// value.Value back into longDescription, which is how XmlSerializer restores the text on
        /// load.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<PUSHAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Hides the base member to type it as PUSHDataArrayDTO and name it ventilationData, backed
        /// by the shared _dataArray field.
        /// </summary>
        [XmlElement("ventilationData")]
        public new PUSHDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM
        {
            get
            {
                return _lineasBIM;
            }
            set
            {
                _lineasBIM = value;
            }
        }

        /// <summary>
        /// Gives lineasBIM the element name cadGeometry and CDATA encoding, the same way
        /// longDescriptionCDATA handles the long description.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<PUSHVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The typeVentilation and shortDescription defaults are the same as QAExportDTO's, so
        /// internalSeries is the default that tells the two apart.
        /// </summary>
        public PUSHExportDTO()
        {
            this._typeVentilation = "L_QLDL";
            this._internalSeries = "PUSH";
            this._shortDescription = "Quellluftdurchlass";
        }
    }
}
