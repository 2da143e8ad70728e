/*
 * Shapes one RSNM-series product for XML export under a product root. Its layout matches the MWSK
 * export element for element; it differs in the units, data-array, attribute and geometry-variable
 * types it passes to ExportDTO and in the internalSeries default. Most properties delegate to
 * inherited fields, and the long description and geometry text are written as CDATA.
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
    public class RSExportDTO : ExportDTO<RSUnitsDTO,
                                         RSDataArrayDTO,
                                         RSAttributeDTO,
                                         RSVariableGeoDTO,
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
        /// Stored in this class rather than in an inherited field, so it stays null after
        /// construction until set.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription { get => _shortDescription; set => _shortDescription = value; }

        [XmlIgnore]
        public string longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Each read builds a new XmlDocument only to create the CDATA node, so the text is written
        /// verbatim; deserialization stores the node's Value back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<RSAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public RSDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// Wrapped as a cadGeometryVariables element with one variable child per item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<RSVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Runs after the base constructor, so these three values replace whatever the base stored
        /// in the same fields.
        /// </summary>
        public RSExportDTO() : base()
        {
            _typeVentilation = "L_SD";
            _internalSeries = "RSNM";
            _shortDescription = "Mineralwolle-Schalldämpfer";
        }
    }
}
