/*
 * Prepares a source DataTable for the Dif listing from a list of three-slot arrays, where slot 1
 * names a source column, slot 0 its report name and slot 2 a caption. Both methods copy the
 * matched columns in list order into a new table and rename them. LimpiaTabla then maps each row
 * onto ListadoDifDTO fields, and CreaParametros adds the field count and captions to a dictionary
 * supplied by the caller. Here every kept column counts as a field, whatever its name. Both
 * methods return null when no listed column exists in the source.
 */
using BELVOVIA.Reports.Catalogo.DTO.Dif;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;

namespace BELVOVIA.Reports.Catalogo.Manager.Dif
{
    public static class ReportManagerWindDifConfiguration
    {
        public static List<ListadoDifDTO> LimpiaTabla(DataTable dt, ArrayList columns)
        {
            DataTable resultTable = new DataTable();
            // Every element of columns must be an array. Slot 1 is read here as the source column
            // name.
            String[] columnas = new String[columns.Count];
            int incr = 0;
            foreach (Array c in columns)
            {
                columnas[incr] = c.GetValue(1).ToString();
                incr = incr + 1;
            }

            foreach (String columna in columnas)
            {
                // Unknown names return null from the collection indexer and are skipped.
                if (dt.Columns[columna] != null)
                {
                    resultTable.Columns.Add(new DataColumn(columna, dt.Columns[columna].DataType));
                }
            }
            // When no column matched, the result is null, not an empty list.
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

                // Renames each column that matches slot 1, ignoring case, to slot 0.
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
                // Every kept column counts as a field. With five kept columns the DTO gets Field01
                // through Field05 in list order, so ListadoDifDTO needs a matching FieldNN
                // property for each one. DBNull values become empty strings through ToString.
                int numeroDeCampos = resultTable.Columns.Count;

                var res = new List<ListadoDifDTO>();

                foreach (DataRow r in resultTable.Rows)
                {
                    ListadoDifDTO l = new ListadoDifDTO();
                    for (int i = 0; i < numeroDeCampos; i++)
                    {
                        var prop = l.GetType().GetProperty("Field" + (i + 1).ToString().PadLeft(2, '0'));
                        prop.SetValue(l, r[i].ToString());
                    }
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

                for (int i = 0; i < numeroDeCampos; i++)
                {
                    var columna1 = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                }
                return res;
            }
            return null;
        }



        public static Dictionary<string, string> CreaParametros(DataTable dt, ArrayList columns, Dictionary<string, string> parametros)
        {
            // Builds the same narrowed, renamed table as LimpiaTabla.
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
                int numeroDeCampos = resultTable.Columns.Count;

                // NumeroCampos is the column count plus one, so five columns give "6". Add throws
                // if the key is already present.
                parametros.Add("NumeroCampos", (numeroDeCampos + 1).ToString());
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
                    // A non-empty caption in slot 2 is stored as tFieldNN, where NN is the
                    // position plus one, padded to two digits.
                    var columna1 = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).First().campo3;
                    if (!String.IsNullOrEmpty(columna1))
                    {
                        parametros.Add(String.Format("tField{0:00}", i + 1), columna1);
                    }
                    var columna = columnasReport.Where(o => o.campo1.Equals(resultTable.Columns[i].ColumnName)).FirstOrDefault();
                    // The companion name replaces campo with texto and appends 1. A report name
                    // without campo only gains the suffix, so fecha becomes fecha1. A matching
                    // entry adds mFieldNN.
                    var columnanumero = columnasReport.Where(o => o.campo1.Equals(columna.campo1.Replace("campo", "texto") + "1")).FirstOrDefault();
                    if (columnanumero != null)
                    {
                        parametros.Add(String.Format("mField{0:00}", (i + 1)), columnanumero.campo3);
                    }
                }
                // The same dictionary the caller passed in is returned.
                return parametros;
            }
            return null;
        }

    }

    /// <summary>
    /// Mirrors one column array: campo1 is the report name, campo2 is the source name, and campo3
    /// is the caption.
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
