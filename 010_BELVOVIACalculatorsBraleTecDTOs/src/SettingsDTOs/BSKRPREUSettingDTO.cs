/*
 * Serializes its outcomes as two ";"-separated strings taken from one ordered list, airflows in
 * soundLevelCurveX and sound levels in soundLevelCurveY. Each position in one string pairs with
 * the same position in the other.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;

[Serializable]
public class BSKRPREUSettingDTO : SettingDTO<BSKRPREUOutcomeDTO>
{
    [XmlElement]
    public string soundLevelCurveX
    {
        get
        {
            // If OutComes is null, Select throws ArgumentNullException.
            return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
        }
        // Deserializing discards this element, so the curve can only come from OutComes.
        set
        {
            return;
        }
    }

    [XmlElement]
    public string soundLevelCurveY
    {
        get
        {
            return string.Join(";", OutComes.Select(oc => oc.SoundLevel.ToString()));
        }
        set
        {
            return;
        }
    }
}
