/*
 * Declares how an Image is turned into bytes and how two named image-byte columns are added to a
 * DataSet.
 */
using System.Data;
using System.Drawing;

namespace BELVOVIA.Reports.Common
{
    public interface IImageManager
    {
        string CabeDataColumnName { set; get; }
        string PieDataColumnName { set; get; }
        byte[] ImageToByte(Image image);
        void LoadImagesToDataSet(ref DataSet ds, byte[] cabeceraFromApp, byte[] pieFromApp);
    }
}
