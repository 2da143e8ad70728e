/*
 * Maps a MINOPAB product onto an XML document with root element product, for use with
 * XmlSerializer. The generic ExportDTO base is bound to AirUnitsDTO, MINOPABDataArrayDTO,
 * MINOPABAttributeDTO, VariableGeoDTO and AccessoryDTO. Nearly every property reads and writes an
 * inherited field, so this class and its base share one copy of the data. Two texts are hidden
 * behind XmlIgnore and written through CDATA wrapper properties. The constructor seeds three
 * defaults before a caller or deserializer fills in the rest.
 */
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;
using BraleTec.Model.DTOs;
using System;
using System.Collections.Generic;
using System.Xml;
using System.Xml.Serialization;

namespace BraleTec.DTOs.ExportsDTOs
{
    [Serializable]
    [XmlRoot("product")]
    public class MINOPABExportDTO : ExportDTO<AirUnitsDTO, MINOPABDataArrayDTO, MINOPABAttributeDTO, VariableGeoDTO, AccessoryDTO>
    {
        [XmlElement]
        public string manufacturer
        {
            get
            {
                return _manufacturer;
            }
            set
            {
                _manufacturer = value;
            }
        }
        [XmlElement]
        public string orderCode
        {
            get
            {
                return _orderCode;
            }
            set
            {
                _orderCode = value;
            }
        }

        [XmlElement]
        public string internalSeries
        {
            get
            {
                return _internalSeries;
            }
            set
            {
                _internalSeries = value;
            }
        }

        [XmlElement]
        public string typeVentilation
        {
            get
            {
                return _typeVentilation;
            }
            set
            {
                _typeVentilation = value;
            }
        }
        /// <summary>
        /// Unlike its neighbours, this is an auto-property with its own backing field and no
        /// constructor default. It stays null until set, and XmlSerializer then leaves the
        /// componentType element out.
        /// </summary>
        [XmlElement]
        public string componentType { get; set; }

        [XmlElement]
        public string shortDescription
        {
            get
            {
                return _shortDescription;
            }
            set
            {
                _shortDescription = value;
            }
        }

        [XmlIgnore]
        public string longDescription
        {
            get
            {
                return _longDescription;
            }
            set
            {
                _longDescription = value;
            }
        }

        /// <summary>
        /// The getter wraps longDescription in a new CDATA node on every read, so "a &lt; b" is
        /// written as &lt;![CDATA[a &lt; b]]&gt; rather than escaped. The setter is needed because
        /// XmlSerializer only handles read/write properties; on reading, it copies the section text
        /// back into longDescription.
        /// </summary>
        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<MINOPABAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        /// <summary>
        /// Hides the base member with the concrete type so the element is named ventilationData.
        /// Both views share the inherited _dataArray field.
        /// </summary>
        [XmlElement("ventilationData")]
        public new MINOPABDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

        [XmlIgnore]
        public string lineasBIM
        {
            get
            {
                return _lineasBIM;
            }
            set
            {
                _lineasBIM = value;
            }
        }

        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// XmlSerializer runs this parameterless constructor before reading, so any of these three
        /// elements missing from the input keeps the value set here. The typeVentilation value is
        /// the same one PILExportDTO and SARPExportDTO use.
        /// </summary>
        public MINOPABExportDTO()
        {
            this._typeVentilation = "L_DLDL";
            this._internalSeries = "MINOPAB";
            this._shortDescription = "Fußbodendurchlass";
        }
    }
}
