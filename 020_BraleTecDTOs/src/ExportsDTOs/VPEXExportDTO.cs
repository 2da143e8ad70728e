/*
 * Maps one product to a product XML root for XmlSerializer, with most properties reading and
 * writing fields inherited from the generic ExportDTO base. Long text and CAD geometry go out as
 * CDATA, the lists as wrapper elements holding attribute and variable items, and the data array as
 * ventilationData. Elements follow declaration order.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class VPEXExportDTO : ExportDTO<AirUnitsDTO, VPEXDataArrayDTO, VPEXAttributeDTO, VPEXVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement]
        public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement]
        public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement]
        public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        /// <summary>
        /// An auto-property with no base field and no constructor default, so it stays null and is
        /// left out of the XML until assigned.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        /// <summary>
        /// XmlIgnore stops this string from being written a second time beside the CDATA element
        /// that carries it.
        /// </summary>
        [XmlIgnore]
        public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        [XmlElement("longDescription")]
        public System.Xml.XmlCDataSection longDescriptionCDATA
        {
            // Builds a new CDATA node from the current text on every get, so characters such as <
            // and & are written as-is instead of as entities.
            get { return new System.Xml.XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VPEXAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        [XmlElement("ventilationData")]
        public VPEXDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VPEXVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Presets three base fields; XmlSerializer runs this before reading, so these values
        /// remain when the XML lacks those elements.
        /// </summary>
        public VPEXExportDTO()
        {
            _internalSeries = "VPEX";
            _typeVentilation = "L_VSRK";
            _shortDescription = "Volumenstromregler konstant";
        }
    }
}
