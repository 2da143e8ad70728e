/*
 * Writes a SARP product as XML with a product root, binding the ExportDTO base to AirUnitsDTO,
 * SARQPDataArrayDTO, SARQPAttributeDTO, SARQPVariableGeoDTO and AccessoryDTO. Public properties
 * forward to inherited fields, apart from componentType, which has its own. The long description
 * and lineasBIM text are serialized as CDATA so markup inside them is not escaped. Re-declared
 * members fix the names ventilationData, attribute and variable.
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
    public class SARPExportDTO : ExportDTO<AirUnitsDTO, SARQPDataArrayDTO, SARQPAttributeDTO, SARQPVariableGeoDTO, AccessoryDTO>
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
        /// <summary>
        /// An auto-property with no default. It remains null, and absent from the XML, until
        /// assigned.
        /// </summary>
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
        /// Wraps longDescription in a CDATA section built from a new XmlDocument on each read. The
        /// setter stores value.Value when XmlSerializer loads the element.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Hides the base list to type its items as SARQPAttributeDTO and name each one attribute.
        /// It shares the inherited _attributes field.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<SARQPAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public new SARQPDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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
        /// Gives lineasBIM the element name cadGeometry, written as CDATA.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Re-exposes the inherited _VarialbleGeoDTO list, writing each SARQPVariableGeoDTO as a
        /// variable element.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<SARQPVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Sets SARP's defaults, which deserialization keeps for any missing element. The
        /// typeVentilation value is shared with MINOPABExportDTO and PILExportDTO.
        /// </summary>
        public SARPExportDTO()
        {
            this._typeVentilation = "L_DLDL";
            this._internalSeries = "SARP";
            this._shortDescription = "Deckenluftdurchlass";
        }

    }
}
