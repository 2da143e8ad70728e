/*
 * Defines the XML shape of one NBS product export, rooted at a product element, by mapping export
 * fields inherited from the generic base onto named elements. Most properties pass straight
 * through to base-class fields. The long description and the CAD geometry text are held as plain
 * strings but written through companion properties as CDATA sections, so markup inside them is not
 * escaped. The attribute, accessory and geometry-variable lists each serialize as a wrapper
 * element holding one item element per entry. The constructor presets the heating type, internal
 * series and short description, and the public setters can overwrite them.
 */
using System;
using SelteTra.DTOs.AccessoriesDTOs;
using SelteTra.DTOs.AttributesDTOs;
using SelteTra.DTOs.CoolingDataDTO;
using SelteTra.DTOs.HeatingDataDTO;
using SelteTra.DTOs.UnitsDTOs;
using SelteTra.DTOs.VariablesGeoDTOs;
using SelteTra.DTOs.VentilationDataDTO;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace SelteTra.DTOs.ExportsDTOs
{
    [Serializable]
    
    [XmlRoot("product")]
    public class NBSExportDTO : ExportDTO<WaterUnitsDTO, AirUnitsDTO, NBSVentilationDataDTO, NBSHeatingDataDTO, NBSCoolingDataDTO, NBSAttributeDTO, NBSVariableGeoDTO, NBSAccessoryDTO>
    {
        #region Propiedades

        [XmlElement]
        public string manufacturer
        {
            get => _manufacturer;
            set => _manufacturer = value;
        }

        [XmlElement]
        public string orderCode
        {
            get => _orderCode;
            set => _orderCode = value;
        }

        [XmlElement]
        public string internalSeries
        {
            get => _internalSeries;
            set => _internalSeries = value;
        }

        [XmlElement]
        public string typeHeating
        {
            get => _typeHeating;
            set => _typeHeating = value;
        }

        /// <summary>
        /// Unlike its neighbours, this is an auto-property with its own compiler-generated backing
        /// rather than a base-class field, so the base never sees its value.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get => _shortDescription;
            set => _shortDescription = value;
        }

        /// <summary>
        /// Hidden from XmlSerializer so that the text is written only once, through
        /// longDescriptionCDATA below, under the longDescription element name.
        /// </summary>
        [XmlIgnore]
        public string longDescription
        {
            get => _longDescription;
            set => _longDescription = value;
        }

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            // Each read builds a throwaway XmlDocument just to create the CDATA node, so every
            // serialization of this property allocates a new document.
            get => new XmlDocument().CreateCDataSection(longDescription);
            // On deserialization the node's Value is copied back into the plain longDescription
            // string, which is what other code reads.
            set => longDescription = value.Value;
        }

        /// <summary>
        /// XmlArray makes an attributes wrapper element with one attribute child per list entry. A
        /// null list writes no wrapper at all.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<NBSAttributeDTO> attributes
        {
            get => _attributes;
            set => _attributes = value;
        }

        /// <summary>
        /// The element name is given explicitly so that the lower-case property name and the
        /// base-class field stay decoupled in the XML.
        /// </summary>
        [XmlElement("ventilationData")]
        public NBSVentilationDataDTO ventilationData
        {
            get => _VentilationData;
            set => _VentilationData = value;
        }

        [XmlElement("heatingData")]
        public NBSHeatingDataDTO heatingData
        {
            get => _HeatingData;
            set => _HeatingData = value;
        }

        [XmlElement("coolingData")]
        public NBSCoolingDataDTO coolingData
        {
            get => _CoolingData;
            set => _CoolingData = value;
        }

        /// <summary>
        /// Items are named accessory inside an accessories wrapper. The backing field is the base
        /// member _accesories as spelled there.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("accessory")]
        public List<NBSAccessoryDTO> accessories
        {
            get => _accesories;
            set => _accesories = value;
        }

        /// <summary>
        /// Excluded from XML directly. Its text is emitted as the cadGeometry element through
        /// lineasBIMCDATA instead.
        /// </summary>
        [XmlIgnore]
        public string lineasBIM
        {
            get => _lineasBIM;
            set => _lineasBIM = value;
        }

        /// <summary>
        /// Uses the same CDATA round trip as longDescriptionCDATA: a new document per read, and the
        /// node's Value restored into lineasBIM on write.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Serialized as a cadGeometryVariables wrapper with one variable element per entry, backed
        /// by the base field _VarialbleGeoDTO.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<NBSVariableGeoDTO> cadGeometryVariables
        {
            get => _VarialbleGeoDTO;
            set => _VarialbleGeoDTO = value;
        }

        #endregion

        #region Constructor

        /// <summary>
        /// Only these three fields get defaults. Every other field keeps whatever the base
        /// initializes, and list-backed properties are not created here.
        /// </summary>
        public NBSExportDTO()
        {
            _typeHeating = "H_FCU_0";
            _internalSeries = "NBS";
            _shortDescription = "Klimakonvektor";
        }
        #endregion
    }
}
