/*
 * Maps one product record onto an XML document with root element "product", for XmlSerializer to
 * write or read. Each property forwards to a protected field of the generic ExportDTO base, so the
 * base holds the state and this class only fixes element names and list wrapping. Two text values
 * are hidden from the serializer and travel through companion properties that wrap them in CDATA.
 * The constructor seeds series defaults, and deserialization overwrites them for any element
 * present in the input.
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
    public class IBQExportDTO : ExportDTO<AirUnitsDTO, IBQDataArrayDTO, IBQAttributeDTO, IBQVariableGeoDTO, IBQAccessoryDTO>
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
        /// This is an auto-property, so its value lives in this subclass rather than in a base
        /// field. While it is null, no element is written.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
        public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
        public String longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Each read uses a new XmlDocument only to build the CDATA node, so markup in the text is
        /// written unescaped. On read, the setter copies the node text back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<IBQAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public IBQDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        /// <summary>
        /// Written as an "accessories" wrapper holding one "accessory" element per list item,
        /// backed by the base field _accesories.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<IBQAccessoryDTO> accessories { get => _accesories; set => _accesories = value; }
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
        public List<IBQVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// XmlSerializer runs this before applying the input, so these three values survive only
        /// when the document lacks those elements.
        /// </summary>
        public IBQExportDTO()
        {   
            _typeVentilation = "L_KGI";
            _internalSeries = "IB-Q";
            _shortDescription = "Kanalgitter";
        }
    }
}
