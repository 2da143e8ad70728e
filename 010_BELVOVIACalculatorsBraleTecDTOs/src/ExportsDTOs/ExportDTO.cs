/*
 * Base for product export records: keeps every exported value in protected fields that derived
 * classes expose as XML properties, and bases identity solely on the order code.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.AttributesDTOs;
using BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

namespace BELVOVIA.Calculators.BraleTec.DTOs.ExportsDTOs;

public abstract class ExportDTO<T, V, Z, Y, R> where T: UnitsDTOs.UnitsDTO, new () where V : DataArrayDTO<T> where Z : AttributeDTO where Y : VariableGeoDTO where R : DTOs.AccessoriesDTOs.AccessoryDTO
{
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
    protected string _lineasBIM;
    protected List<Y> _VarialbleGeoDTO;

    public ExportDTO() : base() {
        // Derived constructors run after this one, so each export starts with this manufacturer
        // until a setter or a deserialized element replaces it.
        _manufacturer = "BELVOVIA";
    }
    
    public override string ToString() {
        return _orderCode;
    }

    public override bool Equals(object? obj) {
        // Requires the exact same runtime type, so an FKF and an FKU export that both carry order
        // code "A1" are unequal, while two objects of one type with null order codes are equal.
        if (obj == null || !obj.GetType().Equals(GetType())) {
            return false;
        }
        else {
            return string.Equals(_orderCode, ((ExportDTO<T, V, Z, Y, R>)obj)._orderCode);
        }
    }
    public override int GetHashCode() {
        // Null maps to 0, consistent with Equals treating two nulls as equal; changing orderCode
        // while the object is a hash key makes it unfindable.
        if (_orderCode == null) {
            return 0;
        } else {
            return _orderCode.GetHashCode();
        }
    }
}
