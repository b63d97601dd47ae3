/*
 * Design-time designer for the custom report item "myCustomReportItem", the name the example host
 * looks it up by. Each browsable property keeps its value as a string in the base CustomProperties
 * dictionary through GetCustomProperty and SetCustomProperty, and every setter calls Invalidate.
 * The two colors are also held in fields, which Draw uses with the bar width, size and Style to
 * paint a horizontal bar from the left edge to the centre and a thin vertical mark at the centre.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Drawing;

namespace galvizo.Beispiele.ReportingServices
{
    [Microsoft.ReportDesigner.CustomReportItem("myCustomReportItem"),
    Microsoft.ReportingServices.Interfaces.LocalizedName("myCustomReportItem")]
    public class CustomReportItem1Designer : Microsoft.ReportDesigner.CustomReportItemDesigner
    {
        /// <summary>
        /// Color of the vertical centre mark; the DurchschnittFarbe getter reads this field, not
        /// the stored custom property.
        /// </summary>
        private Color colorAverage = Color.Black;
        private Color colorCRI = Color.Blue;
        IComponentChangeService m_changeSvc;

        [Description("Farbe für Durchschnitt-Markierung")]
        [Browsable(true)]
        [Category("CRI Darstellung")]
        public Color DurchschnittFarbe
        {
            get
            {
                return colorAverage;
            }
            set
            {
                // Only Color.Name is stored, so Color.Red is saved as "Red", while the field keeps
                // the full Color.
                SetCustomProperty("DurchschnittFarbe", value.Name); colorAverage = value;
                base.Invalidate();
            }
        }

        [Category("CRI Darstellung")]
        [Description("Breite der darzustellenden Elemente.")]
        [Browsable(true)]
        [DefaultValue("8")]
        public string Balkenbreite
        {
            get
            {
                string storedValue = GetCustomProperty("Balkenbreite");
                // Unset or empty reads as "8", matching the DefaultValue attribute; Draw parses
                // this string.
                return(string.IsNullOrEmpty(storedValue)? "8": storedValue);
            }
            set
            {
                SetCustomProperty("Balkenbreite", value);
                base.Invalidate();
            }
        }

        [Description("Farbe der darzustellenden Elemente.")]
        [Category("CRI Darstellung")]
        [Browsable(true)]
        public Color BalkenFarbe
        {
            get
            {
                return colorCRI;
            }
            set
            {
                SetCustomProperty("BalkenFarbe", value.Name);
                colorCRI = value;
                base.Invalidate();
            }
        }


        [DefaultValue("")]
        [Browsable(true)]
        [Description("Durchschnitt")]
        [Category("CRI Data")]
        public string Durchschnitt
        {
            get
            {
                string storedValue = GetCustomProperty("Durchschnitt");
                return (string.IsNullOrEmpty(storedValue) ? "0": storedValue);
            }
            set
            {
                 SetCustomProperty("Durchschnitt", value);
                 base.Invalidate();
            }
        }

        [DefaultValue("0")]
        [Description("Maximaler Ausschlag")]
        [Category("CRI Data")]
        [Browsable(true)]
        public string Maximum
        {
            get
            {
                string storedValue = GetCustomProperty("Maximum");
                return (string.IsNullOrEmpty(storedValue) ? "0": storedValue);
            }
            set
            {
                SetCustomProperty("Maximum", value);
                base.Invalidate();
            }
        }

        [Description("Name des Datasetfeldes, dessen Werte-Liste verwendet werden soll")]
        [Browsable(true)]
        [Category("CRI Data")]
        [DefaultValue("")]
        public string ValueField
        {
            get
            {
                string storedValue = GetCustomProperty("ValueField");
                return (string.IsNullOrEmpty(storedValue) ? "": storedValue);
            }
            set
            {
                SetCustomProperty("ValueField", value);
                base.Invalidate();
            }
        }

        /// <summary>
        /// Returns null instead of throwing when the name has no entry; the property getters turn
        /// null and empty into their defaults.
        /// </summary>
        public string GetCustomProperty(string propertyname)
        {
            string output = null;
            if(base.CustomProperties.ContainsKey(propertyname))
            {
                output = base.CustomProperties[propertyname];
            }
            return output;
        }

        public void SetCustomProperty(string propertyname, string value)
        {
            // Keeps one entry per name: setting "5" then "12" leaves only "12".
            if (base.CustomProperties.ContainsKey(propertyname))
                base.CustomProperties[propertyname] = value;
            else
                base.CustomProperties.Add(propertyname, value);
        }

        public override void Draw(Graphics gr, Microsoft.ReportDesigner.ReportItemDrawParams dp)
        {

            int w = (int)System.Math.Round(base.Width);
            int h = (int)System.Math.Round(base.Height);
            // Parsing as float accepts fractional text: "12.7" becomes 12.7 and the cast truncates
            // it to 12; text that is not a number throws FormatException here.
            int balkenbreite = (int)System.Convert.ToSingle(Balkenbreite);

            // BackgroundColor must hold a value, since Value on an empty nullable throws
            // InvalidOperationException.
            SolidBrush backBrush = new SolidBrush(base.Style.BackgroundColor.Value.Color);
            gr.FillRectangle(backBrush, 0, 0, w, h);

            // The bar pen is balkenbreite pixels thick and centred on yMitte, so with height 40
            // and width 10 the bar covers about rows 15 to 25.
            Pen outlinePen = new Pen(colorCRI, balkenbreite);
            Pen outlinePen2 = new Pen(colorAverage, 1.0F);
            // w/2 and h/2 are integer divisions, so a width of 101 gives a centre of 50.
            float xMitte = w/2;
            float yMitte = h/2;

            gr.DrawLine(outlinePen, 0.0F, yMitte, xMitte, yMitte);
            // The one-pixel mark runs from y=1 to h-1 and is drawn after the bar, so it lies on
            // top where they cross.
            gr.DrawLine(outlinePen2, xMitte, 1.0F, xMitte, h-1);

            backBrush.Dispose();
            outlinePen.Dispose();
            outlinePen2.Dispose();

        }

        /// <summary>
        /// The designer must be sited, as CreateComponent does, otherwise Site is null and this
        /// throws; the first service found is cached for later calls.
        /// </summary>
        public IComponentChangeService ChangeService()
        {
            if (m_changeSvc == null)
                m_changeSvc = (IComponentChangeService)base.Site.GetService(typeof(IComponentChangeService)); 
            return m_changeSvc;
        }

    }
}
