// Stand-in for ActiveQueryBuilder (Active Database Software's visual SQL query builder; commercial,
// not served): the QueryBuilder control Form16_qbuilder shows, holding the SQL text and the option
// values its designer sets, and the syntax and metadata providers the code picks by connection
// type. A metadata provider holds the connection it is given and opens it on Connect. There is no
// diagram: the SQL is edited as text.
using System;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

namespace ActiveQueryBuilder.Core
{
    /// <summary>
    /// Stands in for the ActiveQueryBuilder types that the query form uses. The option groups only
    /// keep whatever value is assigned and change nothing on screen. The control holds its SQL as
    /// plain text, whereas the library parses the query it is given and builds its diagram from it.
    /// </summary>
    public enum SQLBuilderConditionFormatNewLine { None, Auto, Always }
    public enum MetadataType { None, Tables, Schema, Views, Procedures }

    public class BaseSyntaxProvider { }
    public class AutoSyntaxProvider : BaseSyntaxProvider { }
    public class MySQLSyntaxProvider : BaseSyntaxProvider { }
    public class PostgreSQLSyntaxProvider : BaseSyntaxProvider { }
    public class FirebirdSyntaxProvider : BaseSyntaxProvider { }
    public class OracleSyntaxProvider : BaseSyntaxProvider { }
    public class MSSQLSyntaxProvider : BaseSyntaxProvider { }

    /// <summary>Holds the connection the code gives it; Connect opens it.</summary>
    public class BaseMetadataProvider
    {
        public IDbConnection Connection { get; set; }
        public bool Connected => Connection != null && Connection.State == ConnectionState.Open;
        public void Connect() { if (Connection != null && Connection.State != ConnectionState.Open) Connection.Open(); }
    }
    public class OLEDBMetadataProvider : BaseMetadataProvider { }
    public class MySQLMetadataProvider : BaseMetadataProvider { }
    public class PostgreSQLMetadataProvider : BaseMetadataProvider { }
    public class FirebirdMetadataProvider : BaseMetadataProvider { }
    public class UniversalMetadataProvider : BaseMetadataProvider { }
    public class OracleMetadataProvider : BaseMetadataProvider { }
    public class MSSQLMetadataProvider : BaseMetadataProvider { }
    public class ODBCMetadataProvider : BaseMetadataProvider { }

    public class MetadataContainer
    {
        public System.Collections.ArrayList Items { get; } = new System.Collections.ArrayList();
    }

    // Option groups the designer sets (values kept as given).
    public class AddObjectDialogOptions
    {
        public object Location { get; set; }
        public object Size { get; set; }
        public object StartPosition { get; set; }
        public object StartWithDefaultNamespaceType { get; set; }
        public object StartWithMetadataStructurePath { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions_DescriptionColumnOptions : ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions
    {
        public object Color { get; set; }
        public object DrawOrder { get; set; }
        public object Margin { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions_InformationButtonsColumnOptions : ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions
    {
        public object Color { get; set; }
        public object DrawOrder { get; set; }
        public object Margin { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions_MarkColumnOptions
    {
        public object PrimaryKeyIcon { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions_NameColumnOptions : ActiveQueryBuilder.View.QueryView.IFieldListBaseColumnOptions
    {
        public object Color { get; set; }
        public object DrawOrder { get; set; }
        public object PrimaryKeyColor { get; set; }
        public object Margin { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions_TypeColumnOptions
    {
        public object Color { get; set; }
    }

    public class DataSourceOptions_ColumnsOptions
    {
        public DataSourceOptions_ColumnsOptions_DescriptionColumnOptions DescriptionColumnOptions { get; } = new DataSourceOptions_ColumnsOptions_DescriptionColumnOptions();
        public DataSourceOptions_ColumnsOptions_InformationButtonsColumnOptions InformationButtonsColumnOptions { get; } = new DataSourceOptions_ColumnsOptions_InformationButtonsColumnOptions();
        public DataSourceOptions_ColumnsOptions_MarkColumnOptions MarkColumnOptions { get; } = new DataSourceOptions_ColumnsOptions_MarkColumnOptions();
        public DataSourceOptions_ColumnsOptions_NameColumnOptions NameColumnOptions { get; } = new DataSourceOptions_ColumnsOptions_NameColumnOptions();
        public DataSourceOptions_ColumnsOptions_TypeColumnOptions TypeColumnOptions { get; } = new DataSourceOptions_ColumnsOptions_TypeColumnOptions();
    }

    public class DataSourceOptions
    {
        public object BackgroundColor { get; set; }
        public DataSourceOptions_ColumnsOptions ColumnsOptions { get; } = new DataSourceOptions_ColumnsOptions();
        public object DefaultWidth { get; set; }
        public object FocusedBackgroundColor { get; set; }
        public object Font { get; set; }
        public object MaxHeight { get; set; }
    }

    public class DatabaseSchemaViewOptions
    {
        public object BackColor { get; set; }
        public object DrawTreeLines { get; set; }
        public object Font { get; set; }
        public object ImageList { get; set; }
        public object TextColor { get; set; }
    }

    public class DesignPaneOptions
    {
        public object BackColor { get; set; }
        public object Background { get; set; }
        public object DesignPaneOverviewWidth { get; set; }
        public object LinkPainterOptions { get; set; }
        public object LinkStyle { get; set; }
    }

    public class MetadataLoadingOptions_ExcludeFilter
    {
        public object Types { get; set; }
    }

    public class MetadataLoadingOptions
    {
        public MetadataLoadingOptions_ExcludeFilter ExcludeFilter { get; } = new MetadataLoadingOptions_ExcludeFilter();
        public object LoadDefaultDatabaseOnly { get; set; }
        public object LoadSystemObjects { get; set; }
    }

    public class PanesConfigurationOptions_PropertiesBarDockOptions
    {
        public object AutoHide { get; set; }
        public object Position { get; set; }
    }

    public class PanesConfigurationOptions_SubQueryNavBarDockOptions
    {
        public object AutoHide { get; set; }
        public object Position { get; set; }
    }

    public class PanesConfigurationOptions
    {
        public PanesConfigurationOptions_PropertiesBarDockOptions PropertiesBarDockOptions { get; } = new PanesConfigurationOptions_PropertiesBarDockOptions();
        public object PropertiesBarEnabled { get; set; }
        public object QueryColumnsPaneHeight { get; set; }
        public PanesConfigurationOptions_SubQueryNavBarDockOptions SubQueryNavBarDockOptions { get; } = new PanesConfigurationOptions_SubQueryNavBarDockOptions();
        public object SubQueryNavBarEnabled { get; set; }
    }

    public class QueryColumnListOptions_ColumnOptions
    {
        public object Caption { get; set; }
        public object Index { get; set; }
        public object Width { get; set; }
    }

    public class QueryColumnListOptions_ColumnsOptions
    {
        public QueryColumnListOptions_ColumnOptions AggregateColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions AliasColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions ConditionTypeColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions CriteriaColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions CriteriaOrColumns { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions ExpressionColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions GroupingAndAggregateColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions GroupingColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions OutputColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions SortColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions SortOrderColumn { get; } = new QueryColumnListOptions_ColumnOptions();
        public QueryColumnListOptions_ColumnOptions SortTypeColumn { get; } = new QueryColumnListOptions_ColumnOptions();
    }

    public class QueryColumnListOptions
    {
        public object AlternateRowColor { get; set; }
        public object BackColor { get; set; }
        public QueryColumnListOptions_ColumnsOptions ColumnsOptions { get; } = new QueryColumnListOptions_ColumnsOptions();
        public object EmptySpaceColor { get; set; }
        public object Font { get; set; }
        public object InitialOrColumnsCount { get; set; }
        public object NullOrderingInOrderBy { get; set; }
        public object TextColor { get; set; }
        public object UseCustomExpressionBuilder { get; set; }
    }

    public class QueryNavBarOptions
    {
        public object ActionButtonBackColor { get; set; }
        public object ActionButtonBorderColor { get; set; }
        public object ActiveSubQueryItemBackColor { get; set; }
        public object ActiveSubQueryItemBorderColor { get; set; }
        public object AddCteCircleColor { get; set; }
        public object AddUnionSubQueryCircleColor { get; set; }
        public object BreadcrumbsBackgroundColor { get; set; }
        public object CTEButtonBaseColor { get; set; }
        public object DisableQueryNavigationBarPopup { get; set; }
        public object DragIndicatorColor { get; set; }
        public object DragIndicatorHoverColor { get; set; }
        public object Font { get; set; }
        public object ForeColor { get; set; }
        public object GraphLineColor { get; set; }
        public object GroupBackColor { get; set; }
        public object GroupTextColor { get; set; }
        public object OverflowButtonBaseColor { get; set; }
        public object RootQueryButtonBaseColor { get; set; }
        public object SubQueryButtonBaseColor { get; set; }
        public object SubQueryItemBackColor { get; set; }
        public object SubQueryItemBorderColor { get; set; }
        public object SubQueryMarkerColor { get; set; }
        public object SubQueryPopupBackColor { get; set; }
        public object TextHoverColor { get; set; }
    }

    public class SQLFormattingOptions_ClauseFormat
    {
        public object NewLineBefore { get; set; }
    }

    public class SQLFormattingOptions_FromClauseFormat
    {
        public SQLFormattingOptions_ClauseFormat JoinConditionFormat { get; } = new SQLFormattingOptions_ClauseFormat();
        public object NewLineAfterDatasource { get; set; }
    }

    public class SQLFormattingOptions_QueryFormat
    {
        public SQLFormattingOptions_FromClauseFormat FromClauseFormat { get; } = new SQLFormattingOptions_FromClauseFormat();
        public SQLFormattingOptions_ClauseFormat HavingFormat { get; } = new SQLFormattingOptions_ClauseFormat();
        public object MainPartsFromNewLine { get; set; }
        public SQLFormattingOptions_ClauseFormat WhereFormat { get; } = new SQLFormattingOptions_ClauseFormat();
    }

    public class SQLFormattingOptions : System.ComponentModel.ISupportInitialize
    {
        public SQLFormattingOptions_QueryFormat CTESubQueryFormat { get; } = new SQLFormattingOptions_QueryFormat();
        public SQLFormattingOptions_QueryFormat DerivedQueryFormat { get; } = new SQLFormattingOptions_QueryFormat();
        public object DynamicIndents { get; set; }
        public object DynamicRightMargin { get; set; }
        public object ExpandVirtualFields { get; set; }
        public object ExpandVirtualObjects { get; set; }
        public SQLFormattingOptions_QueryFormat ExpressionSubQueryFormat { get; } = new SQLFormattingOptions_QueryFormat();
        public SQLFormattingOptions_QueryFormat MainQueryFormat { get; } = new SQLFormattingOptions_QueryFormat();
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class SQLGenerationOptions : System.ComponentModel.ISupportInitialize
    {
        public object ExpandVirtualFields { get; set; }
        public object ExpandVirtualObjects { get; set; }
        public object UseAltNames { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class VisualOptions
    {
        public object ActiveDockPanelCaptionColor { get; set; }
        public object ActiveDockPanelCaptionFontColor { get; set; }
        public object DockPanelBackColor { get; set; }
        public object DockTabColor { get; set; }
        public object DockTabFontColor { get; set; }
        public object DockTabFontHoverColor { get; set; }
        public object DockTabHoverColor { get; set; }
        public object DockTabIndicatorColor { get; set; }
        public object DockTabIndicatorHoverColor { get; set; }
        public object InactiveDockPanelCaptionColor { get; set; }
        public object InactiveDockPanelCaptionFontColor { get; set; }
        public object TabFont { get; set; }
        public object TabsStripBackColor { get; set; }
    }

}

namespace ActiveQueryBuilder.View
{
    public enum SidePanelDockStyle { Left, Right, Top, Bottom }
}

namespace ActiveQueryBuilder.View.QueryView
{
    public enum AffectedColumns { None, ExpressionColumn, CriteriaColumns, All }
    public enum LinkStyle { Auto, Line }
    public enum LinkMarkStyle { None, Arrow }
    public interface IFieldListBaseColumnOptions
    {
        object DrawOrder { get; set; }
        object Margin { get; set; }
    }
}

namespace ActiveQueryBuilder.View.WinForms.QueryView
{
    public class LinkPainterAccess
    {
        public System.Drawing.Color LinkColor { get; set; }
        public System.Drawing.Color LinkColorFocused { get; set; }
        public System.Drawing.Color MarkColor { get; set; }
        public System.Drawing.Color MarkColorFocused { get; set; }
        public ActiveQueryBuilder.View.QueryView.LinkMarkStyle MarkStyle { get; set; }
    }
}

namespace ActiveQueryBuilder.View.WinForms
{
    using ActiveQueryBuilder.Core;

    /// <summary>The query builder control: the SQL text, its providers and its option values.</summary>
    public partial class QueryBuilder : UserControl, ISupportInitialize
    {
        private string sql = "";
        public string SQL
        {
            get { return sql; }
            // Any text is stored as given, with null becoming empty, and SQLUpdated is then
            // raised. The library instead parses the assigned SQL and raises an error for text it
            // cannot parse.
            set { sql = value ?? ""; SQLUpdated?.Invoke(this, EventArgs.Empty); }
        }
        public event EventHandler SQLUpdated;
        public BaseMetadataProvider MetadataProvider { get; set; }
        public object SyntaxProvider { get; set; }
        public MetadataContainer MetadataContainer { get; } = new MetadataContainer();
        public void Clear() { SQL = ""; }
        /// <summary>Reads the names of the tables of the connected database into MetadataContainer.Items.</summary>
        public void InitializeDatabaseSchemaTree()
        {
            // The loading options set on the control are never read here, and only table names are
            // gathered, as bare values. The library applies those options and loads its own
            // metadata items, including views, procedures and fields.
            MetadataContainer.Items.Clear();
            if (MetadataProvider == null || !MetadataProvider.Connected) return;
            var c = MetadataProvider.Connection as System.Data.Common.DbConnection;
            if (c == null) return;
            try
            {
                foreach (DataRow r in c.GetSchema("Tables").Rows) MetadataContainer.Items.Add(r["TABLE_NAME"]);
            }
            catch (ArgumentNullException)
            {
                // Mono's ODBC lacks the metadata file GetSchema reads: the standard information_schema instead
                using (var cmd = c.CreateCommand())
                {
                    cmd.CommandText = "select table_schema, table_name from information_schema.tables";
                    using (var rd = cmd.ExecuteReader())
                        while (rd.Read())
                            if (string.Equals(rd.GetString(0), c.Database, StringComparison.OrdinalIgnoreCase)) MetadataContainer.Items.Add(rd.GetString(1));
                }
            }
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public partial class QueryBuilder
    {
        public AddObjectDialogOptions AddObjectDialogOptions { get; } = new AddObjectDialogOptions();
        public DataSourceOptions DataSourceOptions { get; } = new DataSourceOptions();
        public DatabaseSchemaViewOptions DatabaseSchemaViewOptions { get; } = new DatabaseSchemaViewOptions();
        public DesignPaneOptions DesignPaneOptions { get; } = new DesignPaneOptions();
        public MetadataLoadingOptions MetadataLoadingOptions { get; } = new MetadataLoadingOptions();
        public PanesConfigurationOptions PanesConfigurationOptions { get; } = new PanesConfigurationOptions();
        public QueryColumnListOptions QueryColumnListOptions { get; } = new QueryColumnListOptions();
        public QueryNavBarOptions QueryNavBarOptions { get; } = new QueryNavBarOptions();
        public SQLFormattingOptions SQLFormattingOptions { get; } = new SQLFormattingOptions();
        public SQLGenerationOptions SQLGenerationOptions { get; } = new SQLGenerationOptions();
        public VisualOptions VisualOptions { get; } = new VisualOptions();
    }
}
