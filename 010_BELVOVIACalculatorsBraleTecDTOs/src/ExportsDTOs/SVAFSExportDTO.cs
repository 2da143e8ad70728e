/*
 * Shapes one SVAFS product for XML export under a product root, sharing AirUnitsDTO with the SVAFF
 * export but using SVAFS data-array, attribute and geometry-variable types. Properties mostly
 * forward to inherited ExportDTO fields; the two long texts are written as CDATA through companion
 * properties, and the lists are written as wrapped arrays.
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
    public class SVAFSExportDTO : ExportDTO<AirUnitsDTO,
                                            SVAFSDataArrayDTO,
                                            SVAFSAttributeDTO,
                                            SVAFSVariableGeoDTO,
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
        /// Declared here with its own storage, unlike the forwarding properties, and left null by
        /// the constructor.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription { get => _shortDescription; set => _shortDescription = value; }

        [XmlIgnore]
        public string longDescription { get => _longDescription; set => _longDescription = value; }
        /// <summary>
        /// Turns longDescription into a CDATA node from a fresh XmlDocument on each read, keeping
        /// markup unescaped; when reading XML the setter copies the node's Value into
        /// longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(longDescription); }
            set { longDescription = value.Value; }
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public List<SVAFSAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public SVAFSDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM { get => _lineasBIM; set => _lineasBIM = value; }
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get { XmlDocument xd = new XmlDocument(); return xd.CreateCDataSection(lineasBIM); }
            set { lineasBIM = value.Value; }
        }

        /// <summary>
        /// Wrapped as cadGeometryVariables, with one variable element per list item.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public List<SVAFSVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// Sets the same typeVentilation and shortDescription as the SVAFF export, with only
        /// internalSeries differing; these assignments run after the base constructor and replace
        /// its values.
        /// </summary>
        public SVAFSExportDTO() : base()
        {
            _typeVentilation = "L_BSTV";
            _internalSeries = "SVAFS";
            _shortDescription = "Brandschutztellerventil";
        }
    }
}
