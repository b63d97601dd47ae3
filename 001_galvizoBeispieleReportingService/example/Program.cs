// Example host for 001: does the report designer's part for the custom report item
// "myCustomReportItem". It finds the designer class in the built assembly, creates and sites it
// on a design surface, sets its properties from Name=Value arguments as a property grid would,
// and draws it into a PNG.
// Usage: mono Example.exe preview.png [Property=Value ...]
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Drawing.Imaging;
using System.Linq;
using System.Reflection;
using Microsoft.ReportDesigner;

static class Program
{
    static void Main(string[] args)
    {
        var designerType = Assembly.Load("galvizoBeispieleReportingService").GetTypes().Single(type =>
            type.GetCustomAttribute<CustomReportItemAttribute>()?.CustomReportItemName == "myCustomReportItem");
        var surface = new DesignSurface();
        surface.BeginLoad(typeof(System.Windows.Forms.Form));
        var host = (IDesignerHost)surface.GetService(typeof(IDesignerHost));
        var designer = (CustomReportItemDesigner)host.CreateComponent(designerType);
        designer.Width = 200;
        designer.Height = 40;
        var properties = TypeDescriptor.GetProperties(designer);
        foreach (var argument in args.Skip(1))
        {
            var pair = argument.Split(new[] { '=' }, 2);
            properties[pair[0]].SetValue(designer, properties[pair[0]].Converter.ConvertFromInvariantString(pair[1]));
        }
        using (var bitmap = new Bitmap((int)designer.Width, (int)designer.Height))
        {
            using (var graphics = Graphics.FromImage(bitmap))
                designer.Draw(graphics, new ReportItemDrawParams());
            bitmap.Save(args[0], ImageFormat.Png);
        }
    }
}
