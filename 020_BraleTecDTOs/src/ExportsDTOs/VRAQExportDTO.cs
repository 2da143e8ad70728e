/*
 * Defines the product XML shape XmlSerializer uses for a VRAQ item, storing values in fields
 * inherited from the generic ExportDTO base. Each long-text value is paired: an XmlIgnore string
 * for code and an XmlCDataSection property that the serializer writes as a CDATA element. The two
 * lists serialize as wrapper elements named after their properties, each child named attribute or
 * variable.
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
    public class VRAQExportDTO : ExportDTO<AirUnitsDTO, VRAQDataArrayDTO, VRAQAttributeDTO, VRAQVariableGeoDTO, AccessoryDTO>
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
        /// Kept outside the base fields; it starts null, so its element is skipped on output until
        /// it is set.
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
            // A new XmlDocument is created on each get only as a node factory; the CDATA node it
            // returns keeps < and & literal.
            get { return new System.Xml.XmlDocument().CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<VRAQAttributeDTO> attributes { get { return _attributes; } set { _attributes = value; } }

        /// <summary>
        /// Written as a single ventilationData element holding the VRAQ data array; a null array
        /// writes nothing.
        /// </summary>
        [XmlElement("ventilationData")]
        public VRAQDataArrayDTO dataArray { get { return _dataArray; } set { _dataArray = value; } }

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
        public List<VRAQVariableGeoDTO> cadGeometryVariables { get { return _VarialbleGeoDTO; } set { _VarialbleGeoDTO = value; } }

        /// <summary>
        /// Sets three defaults that survive deserialization whenever the XML omits those elements.
        /// </summary>
        public VRAQExportDTO()
        {
            _internalSeries = "VRAQ";
            _typeVentilation = "L_VSRK";
            _shortDescription = "Volumenstromregler konstant";
        }
    }
}
