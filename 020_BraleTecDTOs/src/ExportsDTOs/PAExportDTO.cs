/*
 * Carries a PA product for XML export under a product root, binding the ExportDTO base to
 * AirUnitsDTO, PADataArrayDTO, PAAttributeDTO, PAVariableGeoDTO and PAAccessoryDTO. Properties
 * forward to inherited fields, so setting them here changes the base state directly. Besides
 * attributes, ventilation data and geometry variables, this class also re-declares the accessories
 * list with its own item name. Long texts are emitted as CDATA through paired ignored and wrapper
 * properties.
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
    public class PAExportDTO : ExportDTO<AirUnitsDTO, PADataArrayDTO, PAAttributeDTO, PAVariableGeoDTO, PAAccessoryDTO>
    {
        /// <summary>
        /// No default is set for manufacturer or orderCode. Both stay null until assigned, and
        /// XmlSerializer then omits their elements.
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

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<PAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public new PADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        /// <summary>
        /// Hides the base accessories member so each PAAccessoryDTO is written as an accessory
        /// element inside an accessories element. It is backed by the inherited _accesories field.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public new List<PAAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
        /// On deserialization, XmlSerializer hands the cadGeometry CDATA node to this setter, which
        /// stores only its text in lineasBIM. Reading creates a new section from the current string
        /// each time.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<PAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Sets the PA defaults. A deserialized document lacking typeVentilation, internalSeries or
        /// shortDescription keeps these values, because the serializer constructs the object before
        /// assigning any elements.
        /// </summary>
        public PAExportDTO()
        {
            this._typeVentilation = "L_KGI";
            this._internalSeries = "PA";
            this._shortDescription = "Kanalgitter";
        }
    }
}
