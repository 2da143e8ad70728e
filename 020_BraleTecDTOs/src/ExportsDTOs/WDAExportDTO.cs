/*
 * Serializes one product under a product root with XmlSerializer, keeping most values in fields
 * inherited from the generic ExportDTO base and exposing them under element names. The long
 * description and CAD geometry text each have a plain XmlIgnore string and a CDATA twin that the
 * serializer actually writes. Lists become wrapper elements with attribute or variable children.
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
    public class WDAExportDTO : ExportDTO<AirUnitsDTO, WDADataArrayDTO, WDAAttributeDTO, WDAVariableGeoDTO, AccessoryDTO>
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
        /// Its own auto-property, not a base field and not preset; null means no componentType
        /// element is written.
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
        public List<WDAAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// Renamed to ventilationData in the XML and omitted when null.
        /// </summary>
        [XmlElement("ventilationData")]
        public WDADataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            // Makes a new CDATA node on every get, so < and & in the geometry text appear
            // literally in the output.
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<WDAVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Unlike the V-prefixed exports, these presets differ; all three persist when the XML
        /// lacks the matching elements.
        /// </summary>
        public WDAExportDTO()
        {
            _typeVentilation = "L_WWD";
            _internalSeries = "WDA";
            _shortDescription = "Weitwurfdüse";
        }
    }
}
