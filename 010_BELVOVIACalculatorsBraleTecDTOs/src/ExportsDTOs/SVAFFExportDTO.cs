/*
 * Shapes one SVAFF product for XML export under a product root, using AirUnitsDTO as its units
 * type instead of a series-specific one. Properties mostly forward to fields inherited from
 * ExportDTO; longDescription and lineasBIM are serialized through companion CDATA properties, and
 * the lists are written as wrapped element arrays.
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
    public class SVAFFExportDTO : ExportDTO<AirUnitsDTO,
                                            SVAFFDataArrayDTO,
                                            SVAFFAttributeDTO,
                                            SVAFFVariableGeoDTO,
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
        /// Backed by this class's own storage rather than an inherited field; it remains null
        /// unless set.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription { get => _shortDescription; set => _shortDescription = value; }

        [XmlIgnore]
        public string longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// The getter wraps longDescription in a CDATA node made by a new XmlDocument on each read,
        /// so angle brackets survive unescaped; the setter reads the node's Value back during
        /// deserialization.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        /// <summary>
        /// Emitted as an attributes wrapper holding one attribute element per item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<SVAFFAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// The whole data array is written as a single ventilationData element.
        /// </summary>
        [XmlElement("ventilationData")]
        public SVAFFDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("variable")]
        public List<SVAFFVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Overrides the base defaults after the base constructor has run; only internalSeries
        /// distinguishes these defaults from those of SVAFSExportDTO.
        /// </summary>
        public SVAFFExportDTO() : base()
        {
            _typeVentilation = "L_BSTV";
            _internalSeries = "SVAFF";
            _shortDescription = "Brandschutztellerventil";
        }
    }
}
