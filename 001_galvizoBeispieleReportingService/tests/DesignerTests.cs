/*
 * xUnit tests of the designer: property defaults while unset, the round trip through
 * CustomProperties, the pixels Draw paints, and ChangeService on a design surface. Each test
 * builds its own designer, so no state is shared between them.
 */
using System.ComponentModel.Design;
using System.Drawing;
using galvizo.Beispiele.ReportingServices;
using Microsoft.ReportDesigner;
using Xunit;

public class DesignerTests
{
    [Fact]
    public void PropertiesHaveTheirDefaultsWhileUnset()
    {
        var designer = new CustomReportItem1Designer();

        Assert.Equal("8", designer.Balkenbreite);
        Assert.Equal("0", designer.Durchschnitt);
        Assert.Equal("0", designer.Maximum);
        Assert.Equal("", designer.ValueField);
        Assert.Equal(Color.Blue, designer.BalkenFarbe);
        Assert.Equal(Color.Black, designer.DurchschnittFarbe);
        // Reading the getters writes nothing, so the dictionary stays empty.
        Assert.Empty(designer.CustomProperties);
    }

    [Fact]
    public void PropertiesAreStoredAsCustomPropertiesAndReadBack()
    {
        var designer = new CustomReportItem1Designer();
        designer.Balkenbreite = "5";
        // Balkenbreite is set twice but keeps one entry, which is why six properties give a Count
        // of 6.
        designer.Balkenbreite = "12";
        designer.Durchschnitt = "40";
        designer.Maximum = "100";
        designer.ValueField = "Umsatz";
        designer.BalkenFarbe = Color.Red;
        designer.DurchschnittFarbe = Color.Green;

        Assert.Equal(("12", "40", "100", "Umsatz"), (designer.Balkenbreite, designer.Durchschnitt, designer.Maximum, designer.ValueField));
        Assert.Equal((Color.Red, Color.Green), (designer.BalkenFarbe, designer.DurchschnittFarbe));
        Assert.Equal("12", designer.GetCustomProperty("Balkenbreite"));
        // Colors are stored by name, so Color.Red is saved as "Red".
        Assert.Equal("Red", designer.CustomProperties["BalkenFarbe"]);
        Assert.Equal("Green", designer.CustomProperties["DurchschnittFarbe"]);
        Assert.Equal(6, designer.CustomProperties.Count);
    }

    [Fact]
    public void DrawPaintsBackgroundBarAndAverageMark()
    {
        // Centre is (50, 20): the 10-pixel bar spans about rows 15 to 25 from x=0 to 50, and the
        // blue mark runs down x=50.
        var designer = new CustomReportItem1Designer { Width = 100, Height = 40, Balkenbreite = "10" };
        designer.Style.BackgroundColor = new ReportColor(Color.Yellow);
        designer.BalkenFarbe = Color.Red;
        designer.DurchschnittFarbe = Color.Blue;

        using (var bitmap = new Bitmap(100, 40))
        {
            using (var graphics = Graphics.FromImage(bitmap))
                designer.Draw(graphics, new ReportItemDrawParams());

            Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(1, 20).ToArgb());
            // Rows 16 and 24 lie inside the bar's thickness, rows 12 and 28 outside it, and x=75
            // is past the bar's right end, so those three show the yellow background.
            Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(25, 16).ToArgb());
            Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(25, 24).ToArgb());
            Assert.Equal(Color.Yellow.ToArgb(), bitmap.GetPixel(25, 12).ToArgb());
            Assert.Equal(Color.Yellow.ToArgb(), bitmap.GetPixel(25, 28).ToArgb());
            Assert.Equal(Color.Yellow.ToArgb(), bitmap.GetPixel(75, 20).ToArgb());
            // The mark spans y=1 to 39 at x=50, so rows 5 and 35 are blue.
            Assert.Equal(Color.Blue.ToArgb(), bitmap.GetPixel(50, 5).ToArgb());
            Assert.Equal(Color.Blue.ToArgb(), bitmap.GetPixel(50, 35).ToArgb());
        }
    }

    [Fact]
    public void ChangeServiceIsTheDesignSurfacesService()
    {
        var surface = new DesignSurface();
        surface.BeginLoad(typeof(System.Windows.Forms.Form));
        var host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
        // CreateComponent sites the designer, giving it the Site that ChangeService needs.
        var designer = (CustomReportItem1Designer)host.CreateComponent(typeof(CustomReportItem1Designer));

        Assert.NotNull(designer.ChangeService());
        // Same checks that the designer returns the surface's own service instance, not merely an
        // equal one.
        Assert.Same(host.GetService(typeof(IComponentChangeService)), designer.ChangeService());
    }
}
