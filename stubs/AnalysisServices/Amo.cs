/*
 * Stand-in for Analysis Management Objects (Microsoft.AnalysisServices, AMO: not served, and no
 * Analysis Services server is to be had here). It holds the types and members that
 * 009_CriaCuboSSAS calls, and the objects the code builds with them. Server.Connect opens an
 * in-memory server, one per "Data Source" name, that keeps the databases and what is in them for
 * the life of the process: Add and Drop put objects in and take them out, Update stamps them,
 * Process marks a database, its dimensions and cubes processed. Nothing is read from the
 * relational source: processing reads no data.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using System.Linq;

namespace Microsoft.AnalysisServices
{
    /// <summary>
    /// Objects here change only in process memory, and nothing is sent anywhere. When an item is
    /// added, the collections set its Parent, and also its Owner if it is a major object. Drop,
    /// Update and Process then act on those in-memory objects alone, whereas AMO sends each such
    /// call to the server as a command and reports any errors the server returns.
    /// </summary>
    public class AmoException : Exception
    {
        public AmoException(string message) : base(message) { }
    }

    public class ConnectionException : AmoException
    {
        public ConnectionException(string message) : base(message) { }
    }

    public enum ProcessType { ProcessDefault, ProcessFull, ProcessUpdate, ProcessData, ProcessIndexes, ProcessClear }
    public enum UpdateOptions { Default, ExpandFull, AlterDependents }
    public enum ImpersonationMode { Default, ImpersonateAccount, ImpersonateAnonymous, ImpersonateCurrentUser, ImpersonateServiceAccount, ImpersonateUnspecified }
    public enum UnknownMemberBehavior { Visible, Hidden, None }
    public enum DimensionStorageMode { Molap, Rolap, InMemory }
    public enum StorageMode { Molap, Rolap, Holap, InMemory }
    public enum AttributeUsage { Regular, Key, Parent }
    public enum ProcessingMode { Regular, LazyAggregations }
    public enum MeasureGroupType { Regular, ExchangeRate, Sales, Budget, FinancialReporting, Marketing, Inventory, Statistical }
    public enum AggregationFunction { Sum, Count, Min, Max, DistinctCount, None, ByAccount, AverageOfChildren, FirstChild, LastChild, FirstNonEmpty, LastNonEmpty }
    public enum MeasureGroupAttributeType { Regular, Granularity }
    public enum AnalysisState { Unprocessed, PartiallyProcessed, Processed }

    /// <summary>Measure data types: the values are those of the OLE DB types of the same name.</summary>
    public enum MeasureDataType
    {
        Inherited = -1, SmallInt = 2, Integer = 3, Single = 4, Double = 5, Currency = 6, Date = 7,
        Boolean = 11, TinyInt = 16, UnsignedTinyInt = 17, UnsignedSmallInt = 18, UnsignedInt = 19,
        BigInt = 20, UnsignedBigInt = 21, WChar = 130
    }

    // ---- base types ----

    public abstract class ModelComponent
    {
        public string ID { get; set; }
        public string Name { get; set; }
        public ModelComponent Parent { get; internal set; }
    }

    public abstract class MajorObject : ModelComponent, IDisposable
    {
        public DateTime LastSchemaUpdate { get; private set; }
        public DateTime LastProcessed { get; internal set; }
        public AnalysisState State { get; internal set; }
        internal ICollectionOwner Owner;

        public void Update() { Update(UpdateOptions.Default); }
        /// <summary>
        /// Only the local timestamp is set, and the options are ignored. In AMO, Update sends the
        /// object's definition to the server, and ExpandFull also sends the objects it contains.
        /// </summary>
        public void Update(UpdateOptions options) { LastSchemaUpdate = DateTime.Now; }

        /// <summary>Takes the object out of the collection that holds it.</summary>
        public void Drop()
        {
            if (Owner != null) Owner.RemoveItem(this);
            Owner = null;
        }

        public void Dispose() { }

        internal virtual void MarkProcessed(DateTime when)
        {
            LastProcessed = when;
            State = AnalysisState.Processed;
        }
    }

    internal interface ICollectionOwner
    {
        void RemoveItem(ModelComponent item);
    }

    /// <summary>Named objects of one parent; the indexer by text looks up the ID.</summary>
    public class ModelComponentCollection<T> : IEnumerable<T>, ICollectionOwner where T : ModelComponent
    {
        private readonly List<T> items = new List<T>();
        private readonly Func<string, T> make;
        internal readonly ModelComponent OwnerComponent;

        internal ModelComponentCollection(ModelComponent owner, Func<string, T> make)
        {
            OwnerComponent = owner;
            this.make = make;
        }

        public int Count => items.Count;
        public T this[int index] => items[index];
        public T this[string id] => Find(id) ?? throw new AmoException("The '" + id + "' object was not found in the collection.");

        public T Find(string id) => items.FirstOrDefault(i => string.Equals(i.ID, id, StringComparison.OrdinalIgnoreCase));
        public T FindByName(string name) => items.FirstOrDefault(i => string.Equals(i.Name, name, StringComparison.OrdinalIgnoreCase));
        public T GetByName(string name) => FindByName(name) ?? throw new AmoException("The '" + name + "' object was not found in the collection.");
        public bool ContainsName(string name) => FindByName(name) != null;

        public T Add(string name) => Add(make(name));

        public T Add(T item)
        {
            if (Find(item.ID) != null || FindByName(item.Name) != null)
                throw new AmoException("The '" + item.Name + "' object already exists in the collection.");
            item.Parent = OwnerComponent;
            if (item is MajorObject major) major.Owner = this;
            items.Add(item);
            return item;
        }

        /// <summary>A name not yet taken in the collection: the name itself, else "name 1", "name 2", ...</summary>
        public string GetNewName(string name)
        {
            if (!ContainsName(name)) return name;
            for (int n = 1; ; n++)
                if (!ContainsName(name + " " + n)) return name + " " + n;
        }

        public void Remove(T item) { items.Remove(item); }
        void ICollectionOwner.RemoveItem(ModelComponent item) { items.Remove((T)item); }

        public IEnumerator<T> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    // ---- server and database ----

    public class Server : MajorObject
    {
        private static readonly Dictionary<string, DatabaseCollection> Instances =
            new Dictionary<string, DatabaseCollection>(StringComparer.OrdinalIgnoreCase);

        public Server() { Databases = new DatabaseCollection(this); }

        public bool Connected { get; private set; }
        public DatabaseCollection Databases { get; private set; }
        /// <summary>
        /// This is a fixed value, whereas AMO reports the default compatibility level of the
        /// connected server.
        /// </summary>
        public int DefaultCompatibilityLevel => 1100;
        public string ConnectionString { get; private set; }

        /// <summary>Opens the in-memory server named by the string's Data Source.</summary>
        public void Connect(string connectionString)
        {
            // Any non-empty Data Source name connects, and the other keys in the string are not
            // checked. AMO instead opens a session to the named server and throws a connection
            // error when that server cannot be reached.
            var builder = new DbConnectionStringBuilder();
            builder.ConnectionString = connectionString;
            string source = builder.ContainsKey("Data Source") ? Convert.ToString(builder["Data Source"]).Trim() : "";
            if (source == "")
                throw new ConnectionException("A connection cannot be made: the connection string names no Data Source.");
            lock (Instances)
            {
                if (!Instances.TryGetValue(source, out var databases))
                    Instances[source] = databases = Databases;
                Databases = databases;
            }
            ID = Name = source;
            ConnectionString = connectionString;
            Connected = true;
        }

        /// <summary>
        /// Only the flag is cleared, and the databases kept under this Data Source name remain for
        /// later connections. In AMO, Disconnect closes the session with the server.
        /// </summary>
        public void Disconnect() { Connected = false; }
    }

    public class DatabaseCollection : ModelComponentCollection<Database>
    {
        internal DatabaseCollection(Server owner) : base(owner, n => new Database(n)) { }
    }

    public class Database : MajorObject
    {
        public Database() : this(null) { }

        public Database(string name)
        {
            ID = Name = name;
            DataSources = new ModelComponentCollection<DataSource>(this, n => new RelationalDataSource(n));
            DataSourceViews = new ModelComponentCollection<DataSourceView>(this, n => new DataSourceView(n));
            Dimensions = new ModelComponentCollection<Dimension>(this, n => new Dimension(n));
            Cubes = new ModelComponentCollection<Cube>(this, n => new Cube(n));
        }

        public int CompatibilityLevel { get; set; }
        public ModelComponentCollection<DataSource> DataSources { get; }
        public ModelComponentCollection<DataSourceView> DataSourceViews { get; }
        public ModelComponentCollection<Dimension> Dimensions { get; }
        public ModelComponentCollection<Cube> Cubes { get; }

        /// <summary>Marks the database, its dimensions and its cubes processed.</summary>
        public void Process(ProcessType type)
        {
            // The ProcessType is ignored, so even ProcessClear leaves the database, its dimensions
            // and its cubes marked processed, and measure groups and partitions keep their state.
            // In AMO, ProcessClear removes the processed data and leaves the objects unprocessed,
            // and the other types read data from the relational sources.
            var now = DateTime.Now;
            MarkProcessed(now);
            foreach (var d in Dimensions) d.MarkProcessed(now);
            foreach (var c in Cubes) c.MarkProcessed(now);
        }
    }

    // ---- data source, view, bindings ----

    public class DataSource : MajorObject
    {
        public DataSource(string name) { ID = Name = name; }
        public string ConnectionString { get; set; }
        public ImpersonationInfo ImpersonationInfo { get; set; }
    }

    public class RelationalDataSource : DataSource
    {
        public RelationalDataSource(string name) : base(name) { }
    }

    public class ImpersonationInfo
    {
        public ImpersonationInfo(ImpersonationMode mode) { ImpersonationMode = mode; }
        public ImpersonationMode ImpersonationMode { get; set; }
    }

    public class DataSourceView : MajorObject
    {
        public DataSourceView(string name) { ID = Name = name; }
        public string DataSourceID { get; set; }
        public DataSet Schema { get; set; }
    }

    public abstract class Binding { }

    public class DataSourceViewBinding : Binding
    {
        public DataSourceViewBinding(string dataSourceViewID) { DataSourceViewID = dataSourceViewID; }
        public string DataSourceViewID { get; set; }
    }

    public class TableBinding : Binding
    {
        public TableBinding(string dataSourceID, string dbSchemaName, string dbTableName)
        {
            DataSourceID = dataSourceID;
            DbSchemaName = dbSchemaName;
            DbTableName = dbTableName;
        }
        public string DataSourceID { get; set; }
        public string DbSchemaName { get; set; }
        public string DbTableName { get; set; }
    }

    public class DataItem
    {
        public DataItem(string tableID, string columnID)
        {
            TableID = tableID;
            ColumnID = columnID;
        }
        public DataItem(string tableID, string columnID, OleDbType dataType) : this(tableID, columnID) { DataType = dataType; }
        public string TableID { get; set; }
        public string ColumnID { get; set; }
        public OleDbType DataType { get; set; }
    }

    public class DataItemCollection : Collection<DataItem>
    {
        public DataItem Add(string tableID, string columnID)
        {
            var item = new DataItem(tableID, columnID);
            Add(item);
            return item;
        }
    }

    /// <summary>The OLE DB type that Analysis Services keeps for a .NET column type.</summary>
    public static class OleDbTypeConverter
    {
        public static OleDbType GetRestrictedOleDbType(Type type)
        {
            switch (Type.GetTypeCode(type))
            {
                case TypeCode.Boolean: return OleDbType.Boolean;
                case TypeCode.Byte: return OleDbType.UnsignedTinyInt;
                case TypeCode.SByte: return OleDbType.TinyInt;
                case TypeCode.Int16: return OleDbType.SmallInt;
                case TypeCode.UInt16: return OleDbType.UnsignedSmallInt;
                case TypeCode.Int32: return OleDbType.Integer;
                case TypeCode.UInt32: return OleDbType.UnsignedInt;
                case TypeCode.Int64: return OleDbType.BigInt;
                case TypeCode.UInt64: return OleDbType.UnsignedBigInt;
                case TypeCode.Single: return OleDbType.Single;
                case TypeCode.Double: return OleDbType.Double;
                case TypeCode.Decimal: return OleDbType.Double;
                case TypeCode.DateTime: return OleDbType.Date;
                default: return OleDbType.WChar;
            }
        }
    }

    // ---- dimensions ----

    public class Dimension : MajorObject
    {
        public Dimension(string name)
        {
            ID = Name = name;
            Attributes = new ModelComponentCollection<DimensionAttribute>(this, n => new DimensionAttribute(n));
        }
        public UnknownMemberBehavior UnknownMember { get; set; }
        public Binding Source { get; set; }
        public DimensionStorageMode StorageMode { get; set; }
        public ModelComponentCollection<DimensionAttribute> Attributes { get; }
    }

    public class DimensionAttribute : ModelComponent
    {
        public DimensionAttribute() { }
        public DimensionAttribute(string name) { ID = Name = name; }
        public AttributeUsage Usage { get; set; }
        public DataItemCollection KeyColumns { get; } = new DataItemCollection();
    }

    // ---- cubes ----

    public class Cube : MajorObject
    {
        public Cube(string name)
        {
            ID = Name = name;
            MeasureGroups = new ModelComponentCollection<MeasureGroup>(this, n => new MeasureGroup(n));
            MdxScripts = new ModelComponentCollection<MdxScript>(this, n => new MdxScript { ID = n, Name = n });
            Dimensions = new CubeDimensionCollection(this);
        }
        public DataSourceViewBinding Source { get; set; }
        public StorageMode StorageMode { get; set; }
        public int Language { get; set; }
        public ModelComponentCollection<MeasureGroup> MeasureGroups { get; }
        public ModelComponentCollection<MdxScript> MdxScripts { get; }
        public CubeDimensionCollection Dimensions { get; }
    }

    public class CubeDimension : ModelComponent
    {
        public string DimensionID { get; set; }
    }

    /// <summary>Add takes the ID of a database dimension; the cube dimension takes its name.</summary>
    public class CubeDimensionCollection : ModelComponentCollection<CubeDimension>
    {
        internal CubeDimensionCollection(Cube cube) : base(cube, id =>
        {
            var db = cube.Parent as Database;
            var dim = db?.Dimensions.Find(id) ?? throw new AmoException("The '" + id + "' dimension was not found in the database.");
            return new CubeDimension { ID = id, Name = dim.Name, DimensionID = id };
        }) { }
    }

    public class MeasureGroup : MajorObject
    {
        public MeasureGroup() : this(null) { }
        public MeasureGroup(string name)
        {
            ID = Name = name;
            Measures = new ModelComponentCollection<Measure>(this, n => new Measure { ID = n, Name = n });
            Partitions = new ModelComponentCollection<Partition>(this, n => new Partition { ID = n, Name = n });
        }
        public StorageMode StorageMode { get; set; }
        public ProcessingMode ProcessingMode { get; set; }
        public MeasureGroupType Type { get; set; }
        public ModelComponentCollection<Measure> Measures { get; }
        public ModelComponentCollection<Partition> Partitions { get; }
        public Collection<MeasureGroupDimension> Dimensions { get; } = new Collection<MeasureGroupDimension>();
    }

    public class Measure : ModelComponent
    {
        public string FormatString { get; set; }
        public DataItem Source { get; set; }
        public AggregationFunction AggregateFunction { get; set; }
        public MeasureDataType DataType { get; set; }
    }

    public abstract class MeasureGroupDimension
    {
        public string CubeDimensionID { get; set; }
    }

    public class RegularMeasureGroupDimension : MeasureGroupDimension
    {
        public RegularMeasureGroupDimension(string cubeDimensionID) { CubeDimensionID = cubeDimensionID; }
        public MeasureGroupAttributeCollection Attributes { get; } = new MeasureGroupAttributeCollection();
    }

    public class MeasureGroupAttribute
    {
        public MeasureGroupAttribute(string attributeID) { AttributeID = attributeID; }
        public string AttributeID { get; set; }
        public MeasureGroupAttributeType Type { get; set; }
        public DataItemCollection KeyColumns { get; } = new DataItemCollection();
    }

    public class MeasureGroupAttributeCollection : Collection<MeasureGroupAttribute>
    {
        public MeasureGroupAttribute Add(string attributeID)
        {
            var item = new MeasureGroupAttribute(attributeID);
            Add(item);
            return item;
        }
    }

    public class Partition : MajorObject
    {
        public Binding Source { get; set; }
        public ProcessingMode ProcessingMode { get; set; }
        public StorageMode StorageMode { get; set; }
    }

    // ---- MDX script ----

    public class MdxScript : MajorObject
    {
        public Collection<Command> Commands { get; } = new Collection<Command>();
    }

    public class Command
    {
        public Command() { }
        public Command(string text) { Text = text; }
        public string Text { get; set; }
    }
}
