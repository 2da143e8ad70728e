/*
 * Takes a seven-character Model and Air from index 2 of Type; that index also falls inside Model.
 */
namespace BraleTec.DTOs.CalculationsDTOs
{
    public class DSCLCalculationDTO : CalculationDTO
    {
        public string DS { get; set; }

        public string Model { get { return Type.Substring(0, 7); } }

        public string Air { get { return Type.Substring(2, 1); } }
    }
}
