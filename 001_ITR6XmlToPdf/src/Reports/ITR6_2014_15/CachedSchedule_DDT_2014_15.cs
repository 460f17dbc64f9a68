/*
 * Wraps Schedule_DDT_2014_15 in a designer component that implements ICachedReport, so a Crystal
 * report viewer or cache can ask it for layout instances and for its caching settings. Every
 * setting is a constant that ignores writes. The only real work happens in CreateReport.
 */
using System.ComponentModel;
using System;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing.Design;
using System.Drawing;
using System.Drawing.Printing;
namespace ITR6XmlToPdf.Reports.ITR6_2014_15
{
    /// <summary>
    /// Gives the component a toolbox icon taken from the "report.bmp" resource in the assembly that
    /// defines ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedSchedule_DDT_2014_15 : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedSchedule_DDT_2014_15()
        {
        }
        /// <summary>
        /// Always true, and the empty setter means this cannot be switched off.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool IsCacheable
        {
            get
            {
                return true;
            }
            set
            {
            }
        }
        /// <summary>
        /// Always false, and the empty setter discards assignments.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public virtual bool ShareDBLogonInfo
        {
            get
            {
                return false;
            }
            set
            {
            }
        }
        /// <summary>
        /// Uses the library's DEFAULT_TIMEOUT constant instead of a value of its own.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TimeSpan CacheTimeOut
        {
            get
            {
                return CachedReportConstants.DEFAULT_TIMEOUT;
            }
            set
            {
            }
        }
        /// <summary>
        /// Builds a new Schedule_DDT_2014_15 on every call. It copies this component's Site onto
        /// the document, so the document sits in the same container. The caller owns the returned
        /// document.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Reports.ITR6_2014_15.Schedule_DDT_2014_15();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Always returns null, so no key part is derived from the request.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
