/*
 * Shapes one product for XmlSerializer under a product root; the public properties pass through to
 * fields inherited from the generic ExportDTO base, typed here with the VQEX data array, attribute
 * and geometry variable DTOs. Text members are written in declaration order, the long description
 * and CAD geometry as CDATA, and the two lists as attributes and cadGeometryVariables wrappers.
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
    public class VQEXExportDTO : ExportDTO<AirUnitsDTO, VQEXDataArrayDTO, VQEXAttributeDTO, VQEXVariableGeoDTO, AccessoryDTO>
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
        /// Not backed by a base field; it is null by default, in which case XmlSerializer writes no
        /// componentType element.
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
        public List<VQEXAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        [XmlElement("ventilationData")]
        public VQEXDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        /// <summary>
        /// Ignored by the serializer; its text reaches the XML only through the cadGeometry CDATA
        /// property below.
        /// </summary>
        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            // Each get wraps the current text in a newly created CDATA node, leaving characters
            // like < and & unescaped in the output.
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VQEXVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// A new instance therefore serializes internalSeries as VQEX even if nothing else is set;
        /// deserialization overwrites these only where the XML has the element.
        /// </summary>
        public VQEXExportDTO()
        {
            _internalSeries = "VQEX";
            _typeVentilation = "L_VSRK";
            _shortDescription = "Volumenstromregler konstant";
        }
    }
}
