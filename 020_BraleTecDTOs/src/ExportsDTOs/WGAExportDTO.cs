/*
 * Serializes one product under a product root with XmlSerializer, using fields inherited from the
 * generic ExportDTO base as storage. Unlike the other export types shown, it takes WGAAccessoryDTO
 * as its accessory type argument and exposes the accessory list, which is written between
 * ventilationData and cadGeometry. The long description and CAD geometry are written as CDATA, and
 * every list becomes a wrapper element of named items.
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
    public class WGAExportDTO : ExportDTO<AirUnitsDTO, WGADataArrayDTO, WGAAttributeDTO, WGAVariableGeoDTO, WGAAccessoryDTO>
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
        /// Has its own storage rather than a base field and no preset, so it is null and unwritten
        /// until set.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }
        [XmlElement]
        public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }

        [XmlIgnore]
        public string longDescription { get { return _longDescription; } set { _longDescription = value; } }

        [XmlElement("longDescription")]
        public System.Xml.XmlCDataSection longDescriptionCDATA
        {
            get { return new System.Xml.XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<WGAAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        [XmlElement("ventilationData")]
        public WGADataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// Each WGAAccessoryDTO is written as an accessory element inside an accessories wrapper; a
        /// null list writes no wrapper, and an empty one writes an empty wrapper.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<WGAAccessoryDTO> accessories { get { return _accesories; } set { _accesories = value; } }

        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            // Builds a fresh CDATA node on each get, so the geometry text is written without
            // entity escaping.
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<WGAVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// These presets remain unless the XML supplies those elements; for example, a fresh
        /// instance serializes internalSeries as IB-Q.
        /// </summary>
        public WGAExportDTO()
        {
            _typeVentilation = "L_KGI";
            _internalSeries = "IB-Q";
            _shortDescription = "Kanalgitter";
        }
    }
}
