/*
 * Checks the DataRow extension methods in both directions: table columns are mapped onto a model's
 * properties by name, and a model's properties are turned into a one-row table.
 */
using System;
using System.Data;
using BELVOVIA.Calculators.Extensions;
using Xunit;

public class RowExtensionsTests
{
    public class Model
    {
        public string Name { get; set; }
        public double Flow { get; set; }
        public int? Units { get; set; }
    }

    /// <summary>
    /// Builds a fresh table with only Name and Flow, so the mapping into Model succeeds even though
    /// Units has no column.
    /// </summary>
    static DataRow Row(object name, object flow)
    {
        var table = new DataTable();
        table.Columns.Add("Name", typeof(string));
        table.Columns.Add("Flow", typeof(double));
        return table.Rows.Add(name, flow);
    }

    [Fact]
    public void CreateItemFromRow_maps_each_column_and_refuses_a_null_cell()
    {
        var item = Row("DSX-200", 350.5).CreateItemFromRow<Model>();
        Assert.Equal("DSX-200", item.Name);
        Assert.Equal(350.5, item.Flow);

        // A DBNull Name makes the mapping throw a plain Exception whose message names the field.
        var ex = Assert.Throws<Exception>(() => Row(DBNull.Value, 10.0).CreateItemFromRow<Model>());
        Assert.Equal("Error mapping field Name", ex.Message);
    }

    [Fact]
    public void CreateRowFromItem_builds_a_row_from_the_properties()
    {
        var row = new Model { Name = "KG", Flow = 12.5 }.CreateRowFromItem(null);
        Assert.Equal("KG", row["Name"]);
        Assert.Equal(12.5, row["Flow"]);
        // An unset nullable property gives an empty cell of its underlying type.
        Assert.Equal(typeof(int), row.Table.Columns["Units"].DataType);
        Assert.Equal(DBNull.Value, row["Units"]);
    }
}
