/*
 * Defines how a QA product is written to and read from XML with a product root, binding the
 * ExportDTO base to AirUnitsDTO, QADataArrayDTO, QAAttributeDTO, QAVariableGeoDTO and
 * AccessoryDTO. Values live in inherited fields reached through thin properties; componentType
 * alone keeps its own field. The long description and lineasBIM text are serialized as CDATA. The
 * constructor sets defaults that deserialization overwrites only when the matching elements are
 * present.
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
    public class QAExportDTO : ExportDTO<AirUnitsDTO, QADataArrayDTO, QAAttributeDTO, QAVariableGeoDTO, AccessoryDTO>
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
        /// <summary>
        /// No default is assigned. Until a caller sets it, the orderCode element is absent from the
        /// output.
        /// </summary>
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
        /// Serializes longDescription as CDATA under the longDescription name. The setter exists so
        /// XmlSerializer treats this as a read/write property and can restore the text on load.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Re-declared with new so items are written as attribute elements. It reads and writes the
        /// inherited _attributes list.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<QAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public new QADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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
        /// Creates a new XmlDocument per read to build the cadGeometry CDATA node from lineasBIM.
        /// The setter keeps only the node's text.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Lists the inherited _VarialbleGeoDTO entries as variable elements inside
        /// cadGeometryVariables.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<QAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// With no input element for these three fields, a deserialized QA object keeps the values
        /// set here, because XmlSerializer calls this constructor first.
        /// </summary>
        public QAExportDTO()
        {
            this._typeVentilation = "L_QLDL";
            this._internalSeries = "QA";
            this._shortDescription = "Quellluftdurchlass";
        }
    }
}
