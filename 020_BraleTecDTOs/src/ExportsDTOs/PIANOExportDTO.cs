/*
 * Shapes a PIANO product into XML with a product root, binding the ExportDTO base to AirUnitsDTO,
 * PIANODataArrayDTO, PIANOAttributeDTO, PIANOVariableGeoDTO and AccessoryDTO. Each public property
 * stores into an inherited field, except componentType, which keeps its own. Texts that may hold
 * markup, the long description and lineasBIM, are written as CDATA via wrapper properties. Lists
 * and the data array are re-declared with new to fix their XML element names.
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
    public class PIANOExportDTO : ExportDTO<AirUnitsDTO, PIANODataArrayDTO, PIANOAttributeDTO, PIANOVariableGeoDTO, AccessoryDTO>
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
        /// Holds the plain string. XmlIgnore keeps XmlSerializer from writing it as an escaped
        /// element alongside the CDATA copy below.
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
        /// A new XmlDocument is created on every get, used only to build the CDATA section. The
        /// setter copies the section's Value back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<PIANOAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Narrows the base dataArray to PIANODataArrayDTO and renames it ventilationData. Hiding
        /// with new means code holding the base type still reaches the same _dataArray field.
        /// </summary>
        [XmlElement("ventilationData")]
        public new PIANODataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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

        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Emits the inherited _VarialbleGeoDTO list as
        /// &lt;cadGeometryVariables&gt;&lt;variable&gt;…&lt;/variable&gt;&lt;/cadGeometryVariables&gt;.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<PIANOVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Assigns the PIANO defaults, which a deserializer keeps if the input omits these
        /// elements. The three assignments touch separate fields, so their order makes no
        /// difference.
        /// </summary>
        public PIANOExportDTO()
        {
            this._internalSeries = "PIANO";
            this._typeVentilation = "L_VSRK";
            this._shortDescription = "Volumenstromregler konstant";
        }
    }
}
