/*
 * Defines the XML form of a KGRR product, rooted at "product", built on the generic ExportDTO
 * base. Properties forward to the base's protected fields, so state set through either is shared.
 * The plain-string long description and drawing lines are marked ignored and are serialized
 * instead by companion properties returning CDATA sections. Defaults for ventilation type, series
 * and short description are set at construction and are overwritten by matching input elements.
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
    public class KGRRExportDTO : ExportDTO<AirUnitsDTO, KGRRDataArrayDTO, KGRRAttributeDTO, KGRRVariableGeoDTO, KGRRAccessoryDTO>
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
        /// Backed by a compiler-generated field in this subclass instead of the base. A null value
        /// produces no element.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
		public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
		public String longDescription { get => _longDescription; set => _longDescription = value; }
		/// <summary>
		/// Wrapping the text in CDATA keeps any markup it contains from being escaped. Each get
		/// allocates a new XmlDocument just to create the node.
		/// </summary>
		[XmlElement("longDescription")]
		public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
		public List<KGRRAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public KGRRDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        /// <summary>
        /// Serialized as an "accessories" element containing one "accessory" per list entry, using
        /// the base field _accesories.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<KGRRAccessoryDTO> accessories{get=>_accesories; set=>_accesories=value;}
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
        /// Emits one "variable" element per geometry variable inside a "cadGeometryVariables"
        /// wrapper.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
		public List<KGRRVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Values set here apply before the serializer reads input, so present elements replace
        /// them.
        /// </summary>
        public KGRRExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "KGRR";
            _shortDescription = "Kanalgitter";
        }
	}
}
