/*
 * Shapes one MWSK product for XML export under a product root element. Most properties read and
 * write fields inherited from the generic ExportDTO base, so values set here and in the base share
 * storage; componentType alone is stored in this class. The two long texts are held as plain
 * strings and written through companion properties as CDATA sections. The attribute and
 * geometry-variable lists become wrapped element arrays.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.AccessoriesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class MWSKExportDTO : ExportDTO<MWSKUnitsDTO,
                                           MWSKDataArrayDTO,
                                           MWSKAttributeDTO,
                                           MWSKVariableGeoDTO,
                                           AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer { get => _manufacturer; set => _manufacturer = value; }    
        
        [XmlElement]
        public string orderCode { get => _orderCode; set => _orderCode = value; }

        [XmlElement]
        public string internalSeries { get => _internalSeries; set => _internalSeries = value; }

        [XmlElement]
        public string typeVentilation { get => _typeVentilation; set => _typeVentilation = value; }

        /// <summary>
        /// An auto-property with its own storage, so the base class never sees this value, and it
        /// stays null until a caller or the deserializer sets it.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription { get => _shortDescription; set => _shortDescription = value; }

        [XmlIgnore]
        public string longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Written in place of longDescription. On every read the getter wraps the current text in
        /// a CDATA section from a fresh XmlDocument, so markup in the text is emitted unescaped; on
        /// deserialization the setter copies the section's Value back.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        /// <summary>
        /// Serialized as an attributes element with one attribute child per list item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<MWSKAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public MWSKDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        /// <summary>
        /// Same CDATA round trip as longDescriptionCDATA, emitting the geometry text as the
        /// cadGeometry element.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<MWSKVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The base constructor runs first, and these defaults then override it.
        /// </summary>
        public MWSKExportDTO() : base()
        {
            _typeVentilation = "L_SD";
            _internalSeries = "MWSK";
            _shortDescription = "Mineralwolle-Schalldämpfer";
        }
    }
}
