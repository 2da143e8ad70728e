/*
 * Serializes an RS product to XML under a product root, binding the ExportDTO base to RSUnitsDTO,
 * RSDataArrayDTO, RSAttributeDTO, RSVariableGeoDTO and AccessoryDTO. Most properties forward to
 * inherited fields, so the base class and this view share state. The long description and
 * lineasBIM text are written as CDATA through companion properties. The attribute list, data array
 * and geometry variables are re-declared to give them XML names.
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
    public class RSExportDTO : ExportDTO<RSUnitsDTO, RSDataArrayDTO, RSAttributeDTO, RSVariableGeoDTO, AccessoryDTO>
    {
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

        /// <summary>
        /// Stores into the inherited _typeVentilation field, which the constructor presets and
        /// callers may overwrite.
        /// </summary>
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
        /// Produces &lt;longDescription&gt;&lt;![CDATA[…]]&gt;&lt;/longDescription&gt; from
        /// longDescription, creating a new CDATA node on each read. On load, it copies the node
        /// text back.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<RSAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Typed as RSDataArrayDTO and named ventilationData. Both this and the hidden base member
        /// point at _dataArray.
        /// </summary>
        [XmlElement("ventilationData")]
        public new RSDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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
        /// Maps the ignored lineasBIM string to a cadGeometry CDATA element. The setter is what
        /// lets XmlSerializer fill lineasBIM on load.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Exposes the inherited _VarialbleGeoDTO list with RSVariableGeoDTO items, each named
        /// variable.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<RSVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The internalSeries written for this class is RSNM, not RS. The other two defaults match
        /// MWSKExportDTO's.
        /// </summary>
        public RSExportDTO()
        {
            this._typeVentilation = "L_SD";
            this._internalSeries = "RSNM";
            this._shortDescription = "Mineralwolle-Schalldämpfer";
        }
    }
}
