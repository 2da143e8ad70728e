/*
 * Serializable class with no members except an empty public constructor.
 */
using System;

namespace BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs;

[Serializable]
public class VariableGeoDTO
{
    public VariableGeoDTO()
    {
    }
}
