/*
 * Generic base for the product export records. It owns the protected fields that each derived
 * class exposes as XML-serialized properties, and it defines record identity. ToString, Equals and
 * GetHashCode all depend on _orderCode alone.
 */
using System.Collections.Generic;
using BraleTec.DTOs.AccessoriesDTOs;
using BraleTec.DTOs.AttributesDTOs;
using BraleTec.DTOs.DataArraysDTOs;
using BraleTec.DTOs.UnitsDTOs;
using BraleTec.DTOs.VariablesGeoDTOs;

namespace BraleTec.DTOs.ExportsDTOs
{
    /// <summary>
    /// V must be a DataArrayDTO of the same unit type T, so a record's data array always matches
    /// its units. T also needs a parameterless constructor.
    /// </summary>
    public abstract class ExportDTO<T, V, Z, Y, R>
        where T : UnitsDTO, new()
        where V : DataArrayDTO<T>
        where Z : AttributeDTO
        where Y : VariableGeoDTO
        where R : AccessoryDTO
    {
        #region Properties

        #region Export Properties

        protected string _manufacturer;
        protected string _orderCode;

        protected string _internalSeries;
        protected string _typeVentilation;
        protected string _componentType;
        protected string _shortDescription;

        protected string _longDescription;

        protected V _dataArray;
        protected List<Z> _attributes;
        protected List<R> _accesories;

        #endregion

        #region Export Properties CADGeometry

        protected string _lineasBIM;
        protected List<Y> _VarialbleGeoDTO;

        #endregion

        #endregion

        #region Constructor

        public ExportDTO() : base()
        {
            // This runs before any derived constructor body, so every export starts with this
            // manufacturer value.
            _manufacturer = "BELVOVIA";
        }

        #endregion

        #region Methods

        public override string ToString()
        {
            // Returns null when no order code has been set.
            return _orderCode;
        }

        public override bool Equals(object obj)
        {
            // The exact runtime types must match, so records of different series with the same
            // order code are not equal. Two records whose order codes are both null do compare
            // equal.
            if (obj == null || !obj.GetType().Equals(GetType()))
                return false;
            return string.Equals(_orderCode, ((ExportDTO<T,V,Z,Y,R>) obj)._orderCode);
        }

        public override int GetHashCode()
        {
            // A null order code hashes to 0, which stays consistent with Equals treating two null
            // codes as equal.
            if (_orderCode == null)
                return 0;
            return _orderCode.GetHashCode();
        }

        #endregion
    }
}
