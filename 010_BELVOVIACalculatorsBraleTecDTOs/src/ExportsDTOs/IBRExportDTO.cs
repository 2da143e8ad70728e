/*
 * Shapes one IB-R product as XML under a "product" root, for XmlSerializer. The public properties
 * are thin wrappers over protected fields of the ExportDTO base, whose five type arguments fix the
 * item types of the attribute, data, accessory and geometry-variable members. Long description and
 * drawing lines are stored as plain strings but serialized through CDATA companions. Construction
 * presets the ventilation type, series and short description before any input is read.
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
    /// Serializable concerns runtime serialization only. The XML element names and nesting come
    /// from the Xml attributes on the members.
    /// </summary>
    [Serializable()]
    [XmlRoot("product")]
    public class IBRExportDTO : ExportDTO<AirUnitsDTO, IBRDataArrayDTO, IBRAttributeDTO, IBRVariableGeoDTO, IBRAccessoryDTO>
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
        /// This has no base field behind it and the constructor leaves it null, so the element is
        /// omitted unless a caller sets it.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
        public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
        public String longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Builds the CDATA section from a throwaway XmlDocument on every get, so characters such
        /// as angle brackets are emitted as-is. The setter writes the section's text back to
        /// longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<IBRAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// The data array object is emitted under the element name "ventilationData" instead of the
        /// property name.
        /// </summary>
        [XmlElement("ventilationData")]
        public IBRDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<IBRAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
        /// Produces a "cadGeometryVariables" wrapper with one "variable" child per item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<IBRVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// These defaults are replaced whenever the XML being read supplies the matching elements.
        /// </summary>
        public IBRExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "IB-R";
            _shortDescription = "Kanalgitter";
        }
    }
}
