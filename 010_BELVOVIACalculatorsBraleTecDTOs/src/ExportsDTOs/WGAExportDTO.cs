/*
 * Describes a WGA product as XML under a "product" root, for XmlSerializer. Its properties read
 * and write protected fields of the generic ExportDTO base, so the base carries the state while
 * this class fixes element names and list wrappers. Text that may contain markup, the long
 * description and the drawing lines, is serialized through CDATA companion properties.
 * Construction presets the ventilation type, series and short description.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using System.Collections.Generic;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    [Serializable()]
    [XmlRoot("product")]
    public class WGAExportDTO : ExportDTO<AirUnitsDTO, WGADataArrayDTO, WGAAttributeDTO, WGAVariableGeoDTO, WGAAccessoryDTO>
    {
        [XmlElement]
        public String manufacturer { get => _manufacturer; set => _manufacturer = value; }
        [XmlElement]
        public String orderCode { get => _orderCode; set => _orderCode = value; }
        [XmlElement]
        public String internalSeries { get => _internalSeries; set => _internalSeries = value; }
        [XmlElement]
        public String typeVentilation { get => _typeVentilation; set => _typeVentilation = value; }
        /// <summary>
        /// An auto-property held by this subclass, not by a base field. It stays null, and so
        /// absent from the XML, unless assigned.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
        public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
        public String longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Builds the CDATA section from a fresh XmlDocument on every get. The setter writes the
        /// node's text back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<WGAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Renamed in the XML to "ventilationData".
        /// </summary>
        [XmlElement("ventilationData")]
        public WGADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<WGAAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

        /// <summary>
        /// Lineas para dibujar en revit
        /// </summary>
        [XmlIgnore]
        public String lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        /// <summary>
        /// Lineas para dibujar en revit
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA { get => new XmlDocument().CreateCDataSection(lineasBIM); set => lineasBIM = value.Value; }
        /// <summary>
        /// Serialized as a "cadGeometryVariables" element holding one "variable" per entry.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<WGAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Because XmlSerializer calls this parameterless constructor before reading, input
        /// elements replace these defaults.
        /// </summary>
        public WGAExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "WGA";
            _shortDescription = "Kanalgitter";
        }
    }
}
