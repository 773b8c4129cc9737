// Example of the C# library: stores a few pigeons and colours at Pedigre.Constants.DbFile (emptying
// both tables first), lists them back, and prints the boxes of one layout template.
using System;
using System.Collections.Generic;
using Pedigre;
using Pedigre.Brushes;
using Pedigre.Models;
using PedigreFormApp.Data.OldDb;

class Program
{
    /// <summary>
    /// Both tables are emptied before anything is added, so the listings below show only these two
    /// colours and two pigeons and no rows from earlier runs.
    /// </summary>
    static void Main()
    {
        var colors = new ColorDatabase(Constants.DbFile);
        var pigeons = new PigeonDatabase(Constants.DbFile);
        colors.Clear();
        pigeons.Clear();
        colors.Add(new Color { Name = "Blue bar" });
        colors.Add(new Color { Name = "Red chequer" });
        pigeons.Add(new Pigeon { BrandNumber = "BE-21-1001", Owner = "J. Peeters", Color = "Blue bar", Year = "2021" });
        // Father holds the brand number of the first pigeon as plain text.
        pigeons.Add(new Pigeon { BrandNumber = "BE-22-2002", Owner = "J. Peeters", Color = "Red chequer", Year = "2022", Father = "BE-21-1001" });

        Console.WriteLine("Database: " + Constants.DbFile);
        foreach (var c in colors.GetList())
            Console.WriteLine($"Colour {c.ColorId}: {c.Name}");
        foreach (var p in pigeons.GetList())
            Console.WriteLine($"Pigeon {p.PigeonId}: {p.BrandNumber} {p.Color} {p.Year} father {p.Father ?? "-"}");

        // The template is used only through IBrushModel, so any other template class could be put
        // here.
        IBrushModel template = new GetBrushSizes();
        Console.WriteLine($"Template GetBrushSizes: font {template.sahipfont.Name} {template.sahipfont.Size}, {template.YatayCizgiler().Count} lines");
        // GetKusMarkasi gives one box, so it is wrapped in a list to share Print with the sire and
        // dam lists.
        Print("Brand", new List<BrushModel> { template.GetKusMarkasi() });
        Print("Sire side", template.GetErkek1());
        Print("Dam side", template.GetDisi1());
    }

    /// <summary>
    /// Writes one indented line per box, with the title in front, and nothing when the list is
    /// empty.
    /// </summary>
    static void Print(string title, List<BrushModel> boxes)
    {
        foreach (var b in boxes)
            Console.WriteLine($"  {title}: x {b.colorx} y {b.colory} w {b.colorw} h {b.colorh}");
    }
}
