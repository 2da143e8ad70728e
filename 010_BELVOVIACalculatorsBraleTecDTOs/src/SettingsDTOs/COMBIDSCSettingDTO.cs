/*
 * Derives two ";"-joined XML strings from the OutComes list: AirFlow values become
 * soundLevelCurveX and SoundLevel values become soundLevelCurveY. Position i in each string refers
 * to the same outcome.
 */
using BELVOVIA.Calculators.BraleTec.DTOs.OutcomesDTOs;
using System;
using System.Linq;
using System.Xml.Serialization;

namespace BELVOVIA.Calculators.BraleTec.DTOs.SettingsDTOs;

[Serializable]
public class COMBIDSCSettingDTO : SettingDTO<COMBIDSCOutcomeDTO>
{
    [XmlElement]
    public string soundLevelCurveX
    {
        get
        {
            // An empty OutComes list yields "" rather than null.
            return string.Join(";", OutComes.Select(oc => oc.AirFlow.ToString()));
        }
        // Ignores incoming values. The property needs a setter for XmlSerializer to emit it.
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
