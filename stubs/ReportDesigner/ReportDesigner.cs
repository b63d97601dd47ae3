// Stand-in for the report designer that loads custom report item designers
// (Microsoft.ReportDesigner) and for Microsoft.ReportingServices.Interfaces, which can't be had:
// only the types and members that 001's CustomReportItem1Designer uses.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace Microsoft.ReportDesigner
{
    /// <summary>Names the custom report item whose designer the marked class is.</summary>
    [AttributeUsage(AttributeTargets.Class)]
    public sealed class CustomReportItemAttribute : Attribute
    {
        public CustomReportItemAttribute(string customReportItemName) { CustomReportItemName = customReportItemName; }

        public string CustomReportItemName { get; }
    }

    public class ReportItemDrawParams { }

    public struct ReportColor
    {
        public ReportColor(Color color) { Color = color; }

        public Color Color { get; }
    }

    public class Style
    {
        public ReportColor? BackgroundColor { get; set; } = new ReportColor(Color.White);
    }

    /// <summary>
    /// A custom report item in the designer: a component that the host sites, with the item's
    /// custom properties, its size in pixels and its style. Draw paints its preview.
    /// </summary>
    public abstract class CustomReportItemDesigner : Component
    {
        public IDictionary<string, string> CustomProperties { get; } = new Dictionary<string, string>();

        public float Width { get; set; }

        public float Height { get; set; }

        public Style Style { get; } = new Style();

        /// <summary>The stand-in host draws only when asked, so there is no repaint to schedule.</summary>
        public void Invalidate() { }

        public virtual void Draw(Graphics graphics, ReportItemDrawParams drawParams) { }
    }
}

namespace Microsoft.ReportingServices.Interfaces
{
    [AttributeUsage(AttributeTargets.All)]
    public sealed class LocalizedNameAttribute : Attribute
    {
        public LocalizedNameAttribute(string name) { Name = name; }

        public string Name { get; }
    }
}
