/*
 * Adds two byte-array columns, named by CabeDataColumnName and PieDataColumnName, to the first
 * table of a DataSet and fills them in its first row. Incoming image bytes are decoded into an
 * Image and re-encoded by ImageToByte in that image's raw format before being stored. Both column
 * names must be set before LoadImagesToDataSet runs.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.IO;
using System.Security.Policy;
using BELVOVIA.Reports.Exceptions;

namespace BELVOVIA.Reports.Common
{
    public class ImageManager : IImageManager
    {

        #region Atributos cabecera & pie.

        protected String _CabeDataColumnName;
        protected String _PieDataColumnName;

        public string CabeDataColumnName  { get { return _CabeDataColumnName; } set { _CabeDataColumnName = value; } }
        public string PieDataColumnName   { get { return _PieDataColumnName;  } set { _PieDataColumnName = value;  } }

        #endregion

        #region Metodos cabecera & pie.

        /// <summary>
        /// Returns null for a null image; any error while saving is rethrown wrapped in
        /// ReportsException.
        /// </summary>
        public byte[] ImageToByte(Image image)
        {
            try
            {

                if(image != null)
                {
                    MemoryStream ms = new MemoryStream();
                    image.Save(ms, image.RawFormat);
                    byte[] ret = ms.ToArray();
                    ms.Close();
                    return ret;
                }
                
                return null;
            }
            catch (Exception e)
            {
                throw new ReportsException("exception not controlled", e);
            }
        }

        public void LoadImagesToDataSet(ref DataSet ds, byte[] cabeceraFromApp, byte[] pieFromApp)
        {
            var dcCabeDataColumn = new DataColumn(_CabeDataColumnName, Type.GetType("System.Byte[]"));
            var dcPieDataColumn = new DataColumn(_PieDataColumnName, Type.GetType("System.Byte[]"));
            
            // Needs at least one table holding at least one row; a column name already present in
            // that table makes AddRange throw.
            ds.Tables[0].Columns.AddRange(new DataColumn[] { dcCabeDataColumn, dcPieDataColumn });
            ds.Tables[0].AcceptChanges();

            if (cabeceraFromApp != null)
            {
                // Bytes that are not a readable image make Image.FromStream throw here, outside
                // ImageToByte, so that error is not wrapped.
                ds.Tables[0].Rows[0][_CabeDataColumnName] = ImageToByte(Image.FromStream(new MemoryStream(cabeceraFromApp)));
            }

            if (pieFromApp != null)
            {
                ds.Tables[0].Rows[0][_PieDataColumnName] = ImageToByte(Image.FromStream(new MemoryStream(pieFromApp)));
            }

        }
        #endregion
    }
}
