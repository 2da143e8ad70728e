/*
 * Produces a sound-level curve from OutComes as two XML elements. X is the airflows and Y the
 * sound levels, each joined with ";" and kept in the same list order.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;

[Serializable]
public class COMBIDQJSettingDTO : SettingDTO<COMBIDQJOutcomeDTO>
{
    [XmlElement]
    public string soundLevelCurveX
    {
        get
        {
            // Three outcomes with airflows 50, 80 and 120 produce "50;80;120".
            return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
        }
        // Writes are dropped, and the property stays derived from OutComes.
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
