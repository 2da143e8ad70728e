/*
 * Maps a PA product to XML with root "product", for writing and reading with XmlSerializer. Every
 * property except componentType is a pass-through to a protected field of the ExportDTO base, so
 * the base holds the data and this class supplies names and nesting. Long description and drawing
 * lines are ignored as strings and serialized through CDATA-returning companions. The constructor
 * sets series defaults that input may override.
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
    /// <summary>
    /// Serializable applies to runtime serialization. The XmlRoot and member attributes are what
    /// shape the XML.
    /// </summary>
    [Serializable()]
    [XmlRoot("product")]
    public class PAExportDTO : ExportDTO<AirUnitsDTO, PADataArrayDTO, PAAttributeDTO, PAVariableGeoDTO, PAAccessoryDTO>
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
        /// Unlike the other members, this is stored in the subclass itself. It is omitted from
        /// output while null.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
        public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
        public String longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Each get builds a new XmlDocument solely to make the CDATA node, so text markup goes out
        /// unescaped.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<PAAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// The data array is emitted as "ventilationData".
        /// </summary>
        [XmlElement("ventilationData")]
        public PADataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        /// <summary>
        /// Produces an "accessories" wrapper with one "accessory" element per item, backed by
        /// _accesories.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<PAAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<PAVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// XmlSerializer invokes this first, so these values remain only when the input lacks those
        /// elements.
        /// </summary>
        public PAExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "PA";
            _shortDescription = "Kanalgitter";
        }
    }
}
