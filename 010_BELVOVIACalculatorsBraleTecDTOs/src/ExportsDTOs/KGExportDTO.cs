/*
 * Serializes a KG product to and from XML rooted at "product". Its properties hold no state of
 * their own apart from componentType; they read and write protected fields inherited from
 * ExportDTO, and the attributes decide element names and how the lists are wrapped. Free text for
 * the long description and the drawing lines is routed through CDATA-typed properties so the
 * serializer does not escape it. The constructor fills in series-specific defaults.
 */
using System;
using System.Xml;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using System.Xml.Serialization;
using System.Collections.Generic;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    [Serializable()]
    [XmlRoot("product")]
    public class KGExportDTO : ExportDTO<AirUnitsDTO, KGDataArrayDTO, KGAttributeDTO, KGVariableGeoDTO, KGAccessoryDTO>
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
        /// An auto-property stored on this class. It is not initialized, so it is skipped in output
        /// while null.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
		public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
		public String longDescription { get => _longDescription; set => _longDescription = value; }
		/// <summary>
		/// A new XmlDocument serves only as a factory for the CDATA node on each read. On
		/// deserialization the node's Value becomes longDescription.
		/// </summary>
		[XmlElement("longDescription")]
		public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
		public List<KGAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Renames the data array element to "ventilationData".
        /// </summary>
        [XmlElement("ventilationData")]
        public KGDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<KGAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }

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
         /// Wraps the geometry variables in a "cadGeometryVariables" element, with each entry
         /// written as "variable".
         /// </summary>
         [XmlArray]
        [XmlArrayItem("variable")]
		public List<KGVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The parameterless constructor is what XmlSerializer calls, so these values act as
        /// fallbacks when the input omits the elements.
        /// </summary>
        public KGExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "KG";
            _shortDescription = "Kanalgitter";
        }
	}
}
