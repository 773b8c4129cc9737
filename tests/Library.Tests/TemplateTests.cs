/*
 * Runs the same checks on each of the eleven listed templates, each made with its parameterless
 * constructor. The sire, dam and brand boxes together must number more than two, and each must
 * have a positive width and height. The lines list must not be empty, and the owner font must be
 * Courier New.
 */
using System;
using System.Linq;
using Pedigre.Brushes;
using Xunit;

public class TemplateTests
{
    [Theory]
    [InlineData(typeof(GetBrushSizes))]
    [InlineData(typeof(GetBrushSizes2))]
    [InlineData(typeof(GetBrushSizes3))]
    [InlineData(typeof(GetBrushSizes4))]
    [InlineData(typeof(GetBrushSizes5))]
    [InlineData(typeof(GetBrushSizes6))]
    [InlineData(typeof(GetBrushSizes7))]
    [InlineData(typeof(GetBrushSizes7c))]
    [InlineData(typeof(GetBrushSizes8))]
    [InlineData(typeof(GetBrushSizes9))]
    [InlineData(typeof(GetBrushSizes10))]
    public void EachTemplateGivesItsBoxesFontAndLines(Type type)
    {
        var template = (IBrushModel)Activator.CreateInstance(type);
        // The brand box is one object, so it is wrapped in an array before it is joined to the
        // sire and dam lists.
        var boxes = template.GetErkek1().Concat(template.GetDisi1()).Concat(new[] { template.GetKusMarkasi() }).ToList();
        Assert.True(boxes.Count > 2);
        Assert.All(boxes, b => Assert.True(b.colorw > 0 && b.colorh > 0));
        Assert.NotEmpty(template.YatayCizgiler());
        // OriginalFontName is compared first, and Name is used when it is null.
        Assert.Equal("Courier New", template.sahipfont.OriginalFontName ?? template.sahipfont.Name);
    }
}
