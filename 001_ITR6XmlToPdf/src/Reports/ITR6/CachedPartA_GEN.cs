/*
 * Presents PartA_GEN to Crystal viewers and caches through ICachedReport. It reports fixed caching
 * settings and builds a fresh layout on request. The property setters are empty, so nothing
 * configured on the component changes its behaviour.
 */
using System.ComponentModel;
using System;
using CrystalDecisions.Shared;
using CrystalDecisions.ReportSource;
using CrystalDecisions.CrystalReports.Engine;
using System.Drawing.Design;
using System.Drawing;
using System.Drawing.Printing;
namespace ITR6XmlToPdf.Reports.ITR6
{
    /// <summary>
    /// Icon for the toolbox, loaded from "report.bmp" next to ExportOptions.
    /// </summary>
    [ToolboxBitmap(typeof(CrystalDecisions.Shared.ExportOptions), "report.bmp")]
    public class CachedPartA_GEN : Component, CrystalDecisions.ReportSource.ICachedReport
    {
        public CachedPartA_GEN()
        {
        }
        /// <summary>
        /// Always true; writes are ignored.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// Fixed at false; the setter does nothing.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
        /// Passes through the library constant DEFAULT_TIMEOUT.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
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
        /// Each call constructs a separate PartA_GEN and copies this component's Site onto it.
        /// Callers therefore never share a document and own what they receive.
        /// </summary>
        public virtual ReportDocument CreateReport()
        {
            ReportDocument rpt = new ITR6XmlToPdf.Reports.ITR6.PartA_GEN();
            rpt.Site = this.Site;
            return rpt;
        }
        /// <summary>
        /// Gives back null, so the cache key is never customised per request.
        /// </summary>
        public virtual string GetCustomizedCacheKey(RequestContext request)
        {
            string key = null;
            return key;
        }
    }
}
