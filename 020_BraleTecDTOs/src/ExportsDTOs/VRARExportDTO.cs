/*
 * Serializes one product under a product root via XmlSerializer, with property bodies reading and
 * writing fields inherited from the generic ExportDTO base. Here shortDescription is declared
 * before componentType, so its element comes before componentType in the output, unlike in the
 * sibling export types. Long description and CAD geometry text travel as CDATA, and attributes and
 * geometry variables as wrapped item lists.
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
    public class VRARExportDTO : ExportDTO<AirUnitsDTO, VRARDataArrayDTO, VRARAttributeDTO, VRARVariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get { return _manufacturer; } set { _manufacturer = value; } }
        [XmlElement]
        public string orderCode { get { return _orderCode; } set { _orderCode = value; } }
        [XmlElement]
        public string internalSeries { get { return _internalSeries; } set { _internalSeries = value; } }
        [XmlElement]
        public string typeVentilation { get { return _typeVentilation; } set { _typeVentilation = value; } }
        [XmlElement]
        public string shortDescription { get { return _shortDescription; } set { _shortDescription = value; } }
        /// <summary>
        /// An auto-property with no base field and no constructor value; while it is null it
        /// produces no element.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        /// <summary>
        /// Hidden from the serializer so that only the CDATA form below reaches the XML.
        /// </summary>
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
        public List<VRARAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        [XmlElement("ventilationData")]
        public VRARDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

        [XmlIgnore]
        public string lineasBIM { get { return _lineasBIM; } set { _lineasBIM = value; } }

        [XmlElement("cadGeometry")]
        public System.Xml.XmlCDataSection lineasBIMCDATA
        {
            // Wraps the current geometry text in a new CDATA node on each get, so XML-special
            // characters inside it stay literal.
            get { return new System.Xml.XmlDocument().CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<VRARVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// These presets hold after deserialization unless the XML contains the matching elements.
        /// </summary>
        public VRARExportDTO()
        {
            _internalSeries = "VRAR";
            _typeVentilation = "L_VSRK";
            _shortDescription = "Volumenstromregler konstant";
        }
    }
}
