/*
 * Turns a source DataTable into input for the Reg listing, driven by a list of three-slot arrays
 * where slot 1 is a source column, slot 0 its report name and slot 2 a caption. Both methods copy
 * the listed columns that exist in the source, in list order, into a new table and rename them.
 * LimpiaTabla then builds one ListadoRegDTO per row, while CreaParametros adds the field count and
 * captions to a dictionary supplied by the caller. Only columns whose report name contains campo
 * count as fields. Both methods return null when none of the listed columns are found.
 */
using BELVOVIA.Reports.Catalogo.DTO.Reg;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace BELVOVIA.Reports.Catalogo.Manager.Reg
{
    public static class ReportManagerWindRegConfiguration
    {
        /// <summary>
        /// Limpia Tabla para impresion
        /// </summary>
        /// <param name="dt">Tabla Datatable</param>
        /// <param name="columns">Columnas para eliminar</param>
        public static List<ListadoRegDTO> LimpiaTabla(DataTable dt, ArrayList columns)
        {
            DataTable resultTable = new DataTable();
            // Every element of columns must be an array with at least three slots. The foreach
            // casts to Array and throws InvalidCastException for anything else.
            String[] columnas = new String[columns.Count];
            int incr = 0;
            foreach (Array c in columns)
            {
                columnas[incr] = c.GetValue(1).ToString();
                incr = incr + 1;
            }

            foreach (String columna in columnas)
            {
                // A name that the source lacks returns null from the indexer and is left out. The
                // kept columns keep the order of the list.
                if (dt.Columns[columna] != null)
                {
                    resultTable.Columns.Add(new DataColumn(columna, dt.Columns[columna].DataType));
                }
            }
            // No matched column yields null rather than an empty list.
            if (resultTable.Columns.Count > 0)
            {
                // Copies every source row, reading each kept column by name. With no rows, the
                // result is an empty list.
                foreach (DataRow row in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        newRow[column.ColumnName] = row[column.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                // Renames each column whose name equals slot 1, ignoring case, to slot 0, so later
                // lookups use report names.
                foreach (Array c in columns)
                {
                    foreach (DataColumn r in resultTable.Columns)
                    {
                        if (r.ColumnName.ToUpper().Equals(c.GetValue(1).ToString().ToUpper()))
                        {
                            r.ColumnName = c.GetValue(0).ToString();
                        }
                    }
                }
                // Counts the columns whose report name contains campo, case-sensitively. Because
                // they are then read by position 0 to n-1, these columns must lead the list.
                int numeroDeCampos = 0;
                foreach (DataColumn r in resultTable.Columns)
                {
                    if (r.ColumnName.Contains("campo"))
                    {
                        numeroDeCampos = numeroDeCampos + 1;
                    }
                }
                var res = new List<ListadoRegDTO>();

                foreach (DataRow r in resultTable.Rows)
                {
                    ListadoRegDTO l = new ListadoRegDTO();
                    // Sets Field01 up to FieldNN through reflection: two campo columns fill
                    // Field01 and Field02 from indexes 0 and 1. ListadoRegDTO must expose each
                    // FieldNN property. DBNull values turn into empty strings.
                    for (int i = 0; i < numeroDeCampos; i++)
                    {
                        var prop = l.GetType().GetProperty("Field" + (i + 1).ToString().PadLeft(2, '0'));
                        prop.SetValue(l, r[i].ToString());
                    }
                   
                    // These reads by name need columns named f63str through f8000ab to exist after
                    // renaming, or DataRow.IsNull throws ArgumentException. Null values become
                    // String.Empty.
                    l.F63str = (!r.IsNull("f63str") ? r["f63str"].ToString() : String.Empty);
                    l.F125str = (!r.IsNull("f125str") ? r["f125str"].ToString() : String.Empty);
                    l.F250str = (!r.IsNull("f250str") ? r["f250str"].ToString() : String.Empty);
                    l.F500str = (!r.IsNull("f500str") ? r["f500str"].ToString() : String.Empty);
                    l.F1000str = (!r.IsNull("f1000str") ? r["f1000str"].ToString() : String.Empty);
                    l.F2000str = (!r.IsNull("f2000str") ? r["f2000str"].ToString() : String.Empty);
                    l.F4000str = (!r.IsNull("f4000str") ? r["f4000str"].ToString() : String.Empty);
                    l.F8000str = (!r.IsNull("f8000str") ? r["f8000str"].ToString() : String.Empty);
                    l.F63ab = (!r.IsNull("f63ab") ? r["f63ab"].ToString() : String.Empty);
                    l.F125ab = (!r.IsNull("f125ab") ? r["f125ab"].ToString() : String.Empty);
                    l.F250ab = (!r.IsNull("f250ab") ? r["f250ab"].ToString() : String.Empty);
                    l.F500ab = (!r.IsNull("f500ab") ? r["f500ab"].ToString() : String.Empty);
                    l.F1000ab = (!r.IsNull("f1000ab") ? r["f1000ab"].ToString() : String.Empty);
                    l.F2000ab = (!r.IsNull("f2000ab") ? r["f2000ab"].ToString() : String.Empty);
                    l.F4000ab = (!r.IsNull("f4000ab") ? r["f4000ab"].ToString() : String.Empty);
                    l.F8000ab = (!r.IsNull("f8000ab") ? r["f8000ab"].ToString() : String.Empty);

                    res.Add(l);
                }

                List<columnaReport> columnasReport = new List<columnaReport>();
                foreach (Array c in columns)
                {
                    columnaReport c1 = new columnaReport();
                    c1.campo1 = c.GetValue(0).ToString();
                    c1.campo2 = c.GetValue(1).ToString();
                    c1.campo3 = c.GetValue(2).ToString();
                    columnasReport.Add(c1);

                }

                // One DTO per source row, in source order.
                return res;
            }
            return null;
        }


        /// <summary>
        /// Limpia Tabla para impresion
        /// </summary>
        /// <param name="dt">Tabla Datatable</param>
        /// <param name="columns">Columnas para eliminar</param>
        /// <param name="parametros">Nombres de las proppiedades que llevan los nombres de los campos</param>
        public static Dictionary<string, string> CreaParametros(DataTable dt, ArrayList columns, Dictionary<string, string> parametros)
        {
            // Builds the same narrowed, renamed table as LimpiaTabla, including the null result
            // when nothing matches.
            DataTable resultTable = new DataTable();
            String[] columnas = new String[columns.Count];
            int incr = 0;
            foreach (Array c in columns)
            {
                columnas[incr] = c.GetValue(1).ToString();
                incr = incr + 1;
            }

            foreach (String columna in columnas)
            {
                if (dt.Columns[columna] != null)
                {
                    resultTable.Columns.Add(new DataColumn(columna, dt.Columns[columna].DataType));
                }
            }
            if (resultTable.Columns.Count > 0)
            {
                foreach (DataRow row in dt.Rows)
                {
                    DataRow newRow = resultTable.NewRow();
                    foreach (DataColumn column in resultTable.Columns)
                    {
                        newRow[column.ColumnName] = row[column.ColumnName];
                    }
                    resultTable.Rows.Add(newRow);
                }

                foreach (Array c in columns)
                {
                    foreach (DataColumn r in resultTable.Columns)
                    {
                        if (r.ColumnName.ToUpper().Equals(c.GetValue(1).ToString().ToUpper()))
                        {
                            r.ColumnName = c.GetValue(0).ToString();
                        }
                    }
                }



                // Fields are the columns whose report name contains campo, taken by position.
                int numeroDeCampos = 0;
                foreach (DataColumn r in resultTable.Columns)
                {
                    if (r.ColumnName.Contains("campo"))
                    {
                        numeroDeCampos = numeroDeCampos + 1;
                    }
                }
                // NumeroCampos is the campo count plus one, so three campo columns give "4".
                // Dictionary.Add throws if the caller's dictionary already has this key or any
                // tField or mField key added below.
                parametros.Add("NumeroCampos", (numeroDeCampos + 1).ToString());
                // Wraps each column array in a columnaReport so entries can be found by report
                // name.
                List<columnaReport> columnasReport = new List<columnaReport>();
                foreach (Array c in columns)
                {
                    columnaReport c1 = new columnaReport();
                    c1.campo1 = c.GetValue(0).ToString();
                    c1.campo2 = c.GetValue(1).ToString();
                    c1.campo3 = c.GetValue(2).ToString();
                    columnasReport.Add(c1);

                }

                for (int i = 0; i < numeroDeCampos; i++)
                {
                    // Finds the entry named like this column. A non-empty caption is added as
                    // tFieldNN, so position 0 gives tField01.
                    var columna1 = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                    if (!String.IsNullOrEmpty(columna1))
                    {
                        parametros.Add(String.Format("tField{0:00}", i + 1), columna1);
                    }
                    var columna = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                    // The companion entry swaps campo for texto and appends 1, so campo2 looks for
                    // texto21. If that entry is found, its caption becomes mFieldNN.
                    var columnanumero = columnasReport.Where(o => o.campo1.Equals(columna.campo1.Replace("campo", "texto") + "1")).FirstOrDefault();
                    if (columnanumero != null)
                    {
                        parametros.Add(String.Format("mField{0:00}", (i + 1)), columnanumero.campo3);
                    }
                }
                // Returns the dictionary the caller supplied, with the new keys added.
                return parametros;
            }
            return null;
        }
    }

    /// <summary>
    /// Holds one column array: campo1 is slot 0 (report name), campo2 is slot 1 (source name), and
    /// campo3 is slot 2 (caption).
    /// </summary>
    public class columnaReport
    {
        public string campo1 { get; set; }

        public string campo2 { get; set; }
        public string campo3 { get; set; }

        public columnaReport()
        {

        }
    }
}
