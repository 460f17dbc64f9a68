// Stand-in for the Crystal Reports engine (CrystalDecisions.*), a renderer that is not rebuilt here:
// no .rpt layout is read or drawn. A report keeps the data and parameter values it is given, and the
// stand-in viewer (CrystalReportViewer.cs) lists them. Only the members that the suite calls.
using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : Component
    {
        /// What SetDataSource was given (a DataSet, a DataTable ...).
        public object DataSource { get; private set; }

        public ReportDefinition ReportDefinition { get; } = new ReportDefinition();

        /// The values given to the report's parameters, by name.
        public Dictionary<string, object> ParameterValues { get; } = new Dictionary<string, object>();

        public PrintOptions PrintOptions { get; } = new PrintOptions();

        /// The layout's subreports; there is no layout here, so there are none.
        public Subreports Subreports { get; } = new Subreports();

        public void SetDataSource(object dataSet)
        {
            DataSource = dataSet;
        }

        public void SetParameterValue(string name, object val)
        {
            ParameterValues[name] = val;
        }

        /// Checks the data source against the layout's tables; with no layout there is nothing to check.
        public void VerifyDatabase()
        {
        }
    }

    public class PrintOptions
    {
        public CrystalDecisions.Shared.PageMargins PageMargins { get; private set; }

        public void ApplyPageMargins(CrystalDecisions.Shared.PageMargins margins)
        {
            PageMargins = margins;
        }
    }

    public class Subreports
    {
        readonly List<ReportDocument> reports = new List<ReportDocument>();

        public int Count => reports.Count;

        public ReportDocument this[int index] => reports[index];
    }

    /// The base of a typed report; ResourceName names its layout.
    public abstract class ReportClass : ReportDocument
    {
        public abstract string ResourceName { get; set; }
    }

    public class ReportDefinition
    {
        /// The layout's sections; there is no layout here, so there are none.
        public Sections Sections { get; } = new Sections();
    }

    public class Sections
    {
        readonly List<Section> sections = new List<Section>();

        public Section this[int index] => sections[index];
    }

    public class Section
    {
    }

    public class ReportObjects
    {
    }

    public class ReportObject
    {
    }

    public class SubreportObject : ReportObject
    {
    }
}

namespace CrystalDecisions.Shared
{
    public class ExportOptions
    {
    }

    public class RequestContext
    {
    }

    public class ParameterField
    {
    }

    /// Margins in twips.
    public struct PageMargins
    {
        public int bottomMargin;
        public int leftMargin;
        public int rightMargin;
        public int topMargin;
    }
}

namespace CrystalDecisions.ReportSource
{
    using CrystalDecisions.CrystalReports.Engine;
    using CrystalDecisions.Shared;

    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        ReportDocument CreateReport();
        string GetCustomizedCacheKey(RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}
