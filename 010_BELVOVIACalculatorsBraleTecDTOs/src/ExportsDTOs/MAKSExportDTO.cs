/*
 * Represents a MAKS product as XML rooted at "product". It differs from the sibling exports in its
 * units type argument, MAKSUnitsDTO, and in its constructor defaults. Properties forward to
 * protected ExportDTO fields, with attributes fixing element names. No accessories member is
 * declared here, so no accessory list is serialized from this class. The long description and
 * drawing-line text are carried as CDATA.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using System.Collections.Generic;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// The generic arguments choose the MAKS-specific data, attribute and geometry-variable types,
    /// and the shared AccessoryDTO type for the base.
    /// </summary>
    [Serializable()]
    [XmlRoot("product")]
    public class MAKSExportDTO : ExportDTO<MAKSUnitsDTO,MAKSDataArrayDTO,MAKSAttributeDTO,MAKSVariableGeoDTO,AccessoryDTO>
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
        /// An auto-property kept in this subclass and never initialized, so it is absent from the
        /// XML while null.
        /// </summary>
        [XmlElement]
        public String componentType { get; set; }
        [XmlElement]
        public String shortDescription { get => _shortDescription; set => _shortDescription = value; }
        [XmlIgnore]
        public String longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// A throwaway XmlDocument builds the CDATA node on each get, so markup in the text is not
        /// escaped. The setter restores the plain string.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA { get => new XmlDocument().CreateCDataSection(longDescription); set => longDescription = value.Value; }
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<MAKSAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Written under the element name "ventilationData".
        /// </summary>
        [XmlElement("ventilationData")]
        public MAKSDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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
        public List<MAKSVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// These presets hold only until deserialization supplies the corresponding elements.
        /// </summary>
        public MAKSExportDTO()
        {   
            _typeVentilation = "L_SD";
            _internalSeries = "MAKS";
            _shortDescription = "Mineralwolle-Schalldämpfer";
        }
    }
}
