/*
 * Builds a DataSet from embedded resources. The schema resource defines the tables and columns,
 * and the XML resource is then loaded through an XmlDataDocument bound to that DataSet, which
 * fills its tables.
 */
#region

using System;
using System.Data;
using System.IO;
using System.Reflection;
using System.Xml;

#endregion

namespace eCargaCalc.general
{
    public class clsVarios
    {
        public DataSet leeXML(string fichero, string esquema, Assembly ensamblado)
        {
            try
            {
                using var sr = new StreamReader(ensamblado
                    .GetManifestResourceStream(fichero));
                using var sr1 = new StreamReader(ensamblado
                    .GetManifestResourceStream(esquema));
                var ds = new DataSet();
                // The schema is read before the XmlDataDocument binds to the DataSet, so the
                // loaded XML lands in the tables it defines.
                ds.ReadXmlSchema(sr1);
                var xmlDataDocument = new XmlDataDocument(ds);
                xmlDataDocument.Load(sr);
                return ds;
            }
            catch (Exception e)
            {
                throw e;
            }
        }
    }
}
