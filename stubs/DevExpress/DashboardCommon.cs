// Plain stand-in for the DevExpress.DashboardCommon namespace (DevExpress WinForms suite, not
// served): the dashboard model, items hold the names and settings the code gives them.
using System;
using System.ComponentModel;

namespace DevExpress.DashboardCommon
{
    public enum DateTimeGroupInterval { Year, Quarter, Month, Day, Hour, Minute, Second, DayOfYear, DayOfWeek, WeekOfYear, WeekOfMonth, MonthYear, QuarterYear, DayMonthYear, DateHour, DateHourMinute, DateHourMinuteSecond, WeekYear, None }

    public interface IDashboardComponent
    {
        string Name { get; set; }
        string ComponentName { get; set; }
    }

    public class DashboardItem : Component, IDashboardComponent
    {
        public string ComponentName { get; set; }
        public string Name { get; set; }
    }

    /// <summary>A field of a data item: the data member it shows.</summary>
    public class DataItem
    {
        public DataItem() { }
        public DataItem(string dataMember) { DataMember = dataMember; }
        public string DataMember { get; set; }
        public string Name { get; set; }
        public override string ToString() => string.IsNullOrEmpty(Name) ? DataMember : Name;
    }

    public class Measure : DataItem
    {
        public Measure() { }
        public Measure(string dataMember) : base(dataMember) { }
    }

    public class Dimension : DataItem
    {
        public Dimension() { }
        public Dimension(string dataMember) : base(dataMember) { }
        public DateTimeGroupInterval DateTimeGroupInterval { get; set; } = DateTimeGroupInterval.Year;
        public Type DataSourceFieldType { get; set; } = typeof(object);
    }

    public class MeasureCollection : System.Collections.ObjectModel.Collection<Measure> { }
    public class DimensionCollection : System.Collections.ObjectModel.Collection<Dimension> { }

    /// <summary>An item bound to a data source: its measures and dimensions.</summary>
    public class DataDashboardItem : DashboardItem
    {
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        protected internal MeasureCollection Measures { get; } = new MeasureCollection();
        protected internal DimensionCollection Dimensions { get; } = new DimensionCollection();
        public virtual System.Collections.Generic.List<Measure> GetMeasures() => new System.Collections.Generic.List<Measure>(Measures);
        public virtual System.Collections.Generic.List<Dimension> GetDimensions() => new System.Collections.Generic.List<Dimension>(Dimensions);
        public System.Collections.Generic.List<string> GetDataMembers()
        {
            var l = new System.Collections.Generic.List<string>();
            foreach (var m in GetMeasures()) if (!l.Contains(m.DataMember)) l.Add(m.DataMember);
            foreach (var d in GetDimensions()) if (!l.Contains(d.DataMember)) l.Add(d.DataMember);
            return l;
        }
    }

    public class SeriesDashboardItem : DataDashboardItem
    {
        public DimensionCollection Arguments => Dimensions;
        public DimensionCollection SeriesDimensions { get; } = new DimensionCollection();
    }

    public class ChartDashboardItem : SeriesDashboardItem
    {
    }

    public class GridColumnBase { public string Name { get; set; } }
    public class GridDimensionColumn : GridColumnBase { public Dimension Dimension { get; set; } }
    public class GridMeasureColumn : GridColumnBase { public Measure Measure { get; set; } }

    public class GridDashboardItem : DataDashboardItem
    {
        public System.Collections.Generic.List<GridColumnBase> Columns { get; } = new System.Collections.Generic.List<GridColumnBase>();
    }

    public class CalculatedField
    {
        public CalculatedField() { }
        public CalculatedField(string expression, string name) { Expression = expression; Name = name; }
        public string Name { get; set; }
        public string Expression { get; set; }
    }

    public class CalculatedFieldCollection : System.Collections.ObjectModel.Collection<CalculatedField>
    {
        public CalculatedField Add(string expression, string name) { var f = new CalculatedField(expression, name); Add(f); return f; }
        public CalculatedField Item(int index) => this[index];
    }

    /// <summary>A data source of a dashboard: its name and calculated fields.</summary>
    public class DashboardDataSource : IDashboardComponent
    {
        public string Name { get; set; }
        public string ComponentName { get; set; }
        public CalculatedFieldCollection CalculatedFields { get; } = new CalculatedFieldCollection();
    }

    public class DashboardItemCollection : System.Collections.ObjectModel.Collection<DashboardItem>
    {
        public DashboardItem this[string componentName]
        {
            get { foreach (var i in this) if (i.ComponentName == componentName) return i; return null; }
        }
    }

    /// <summary>The dashboard: items, data sources and colours; SaveToXml/LoadFromXml keep their names.</summary>
    public class Dashboard : Component
    {
        public DashboardItemCollection Items { get; } = new DashboardItemCollection();
        public System.Collections.Generic.List<IDashboardComponent> DataSources { get; } = new System.Collections.Generic.List<IDashboardComponent>();
        public System.Collections.Generic.List<object> ColorScheme { get; } = new System.Collections.Generic.List<object>();
        public string Title { get; set; }

        /// <summary>
        /// Writes only the title, each data source's name, component name and calculated fields,
        /// and each item's type, component name and name. Measures, dimensions, grid columns and
        /// colours are dropped, unlike DevExpress, which saves the whole dashboard with its data
        /// items and layout.
        /// </summary>
        public void SaveToXml(string path)
        {
            var x = new System.Xml.Linq.XElement("Dashboard", new System.Xml.Linq.XAttribute("Title", Title ?? ""));
            foreach (var d in DataSources)
            {
                var e = new System.Xml.Linq.XElement("DataSource", new System.Xml.Linq.XAttribute("Name", d.Name ?? ""), new System.Xml.Linq.XAttribute("ComponentName", d.ComponentName ?? ""));
                if (d is DashboardDataSource ds)
                    foreach (var f in ds.CalculatedFields) e.Add(new System.Xml.Linq.XElement("CalculatedField", new System.Xml.Linq.XAttribute("Name", f.Name ?? ""), new System.Xml.Linq.XAttribute("Expression", f.Expression ?? "")));
                x.Add(e);
            }
            foreach (var i in Items)
                x.Add(new System.Xml.Linq.XElement("Item", new System.Xml.Linq.XAttribute("Type", i.GetType().Name), new System.Xml.Linq.XAttribute("ComponentName", i.ComponentName ?? ""), new System.Xml.Linq.XAttribute("Name", i.Name ?? "")));
            x.Save(path);
        }

        public void LoadFromXml(string path)
        {
            var x = System.Xml.Linq.XElement.Load(path);
            Items.Clear(); DataSources.Clear();
            Title = (string)x.Attribute("Title");
            foreach (var e in x.Elements("DataSource"))
            {
                var ds = new DashboardDataSource { Name = (string)e.Attribute("Name"), ComponentName = (string)e.Attribute("ComponentName") };
                foreach (var f in e.Elements("CalculatedField")) ds.CalculatedFields.Add((string)f.Attribute("Expression"), (string)f.Attribute("Name"));
                DataSources.Add(ds);
            }
            // Only the chart, pivot and grid types are rebuilt as themselves. Any other type
            // becomes a plain DataDashboardItem with no measures or dimensions, unlike DevExpress,
            // which restores each item as its own type with its bindings.
            foreach (var e in x.Elements("Item"))
            {
                DashboardItem i;
                switch ((string)e.Attribute("Type"))
                {
                    case "ChartDashboardItem": i = new ChartDashboardItem(); break;
                    case "PivotDashboardItem": i = new PivotDashboardItem(); break;
                    case "GridDashboardItem": i = new GridDashboardItem(); break;
                    default: i = new DataDashboardItem(); break;
                }
                i.ComponentName = (string)e.Attribute("ComponentName");
                i.Name = (string)e.Attribute("Name");
                Items.Add(i);
            }
        }
    }

    public class PivotDashboardItem : DataDashboardItem
    {
    }
}
