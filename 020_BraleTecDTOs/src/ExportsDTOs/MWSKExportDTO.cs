/*
 * Serializes a MWSK product as an XML product element, binding the ExportDTO base to MWSKUnitsDTO,
 * MWSKDataArrayDTO, MWSKAttributeDTO, MWSKVariableGeoDTO and AccessoryDTO. String properties pass
 * straight through to inherited fields. The long description and lineasBIM text go out as CDATA.
 * The attribute and geometry-variable lists are re-declared so they get their own item element
 * names.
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
    public class MWSKExportDTO : ExportDTO<MWSKUnitsDTO, MWSKDataArrayDTO, MWSKAttributeDTO, MWSKVariableGeoDTO, AccessoryDTO>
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

        /// <summary>
        /// Marked XmlIgnore so the raw string is not written twice. The longDescriptionCDATA
        /// property below emits it under the longDescription element name instead.
        /// </summary>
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

        [XmlElement("longDescription")]
        public XmlCDataSection longDescriptionCDATA
        {
            get => new XmlDocument().CreateCDataSection(longDescription);
            set => longDescription = value.Value;
        }

        /// <summary>
        /// Re-declared with new so list items are named attribute, giving
        /// &lt;attributes&gt;&lt;attribute&gt;…&lt;/attribute&gt;&lt;/attributes&gt;. It uses the
        /// inherited _attributes field, so a list assigned here is the same one the base sees.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("attribute")]
        public new List<MWSKAttributeDTO> attributes { get => _attributes; set => _attributes = value; }

        [XmlElement("ventilationData")]
        public new MWSKDataArrayDTO dataArray { get => _dataArray; set => _dataArray = value; }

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

        /// <summary>
        /// This uses the same CDATA wrapping as longDescriptionCDATA, but for lineasBIM under the
        /// element name cadGeometry. The XmlDocument built on each read serves only as the factory
        /// for the CDATA node.
        /// </summary>
        [XmlElement("cadGeometry")]
        public XmlCDataSection lineasBIMCDATA
        {
            get => new XmlDocument().CreateCDataSection(lineasBIM);
            set => lineasBIM = value.Value;
        }

        /// <summary>
        /// Exposes the inherited _VarialbleGeoDTO list as cadGeometryVariables, writing each entry
        /// as a variable element.
        /// </summary>
        [XmlArray]
        [XmlArrayItem("variable")]
        public new List<MWSKVariableGeoDTO> cadGeometryVariables { get => _VarialbleGeoDTO; set => _VarialbleGeoDTO = value; }

        /// <summary>
        /// The typeVentilation and shortDescription defaults are identical to RSExportDTO's, so of
        /// these three defaults only internalSeries differs between the two classes.
        /// </summary>
        public MWSKExportDTO()
        {
            this._typeVentilation = "L_SD";
            this._internalSeries = "MWSK";
            this._shortDescription = "Mineralwolle-Schalldämpfer";
        }

    }
}
