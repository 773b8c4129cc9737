/*
 * Checks with xUnit that PigeonDatabase and ColorDatabase, each kept in a temporary file, add,
 * update, find, remove and clear rows. Adding an object that was already added updates its row and
 * adds no new one. A find with no match gives null or an empty list. Clearing the colours leaves
 * the pigeons stored in the same file.
 */
using System.IO;
using System.Linq;
using PedigreFormApp.Data.OldDb;
using Xunit;

public class StorageTests
{
    [Fact]
    public void PigeonsAreAddedUpdatedFoundRemovedAndCleared()
    {
        // Each test gets its own file, which is deleted at the end only when every assertion
        // passes.
        var file = Path.GetTempFileName();
        var db = new PigeonDatabase(file);
        var a = new Pigeon { BrandNumber = "A1", Year = "2021" };
        db.Add(a);
        db.Add(new Pigeon { BrandNumber = "B2", Year = "2022" });
        // The same object is changed and added again, so its row is updated and the list still
        // holds A1 and B2.
        a.Year = "2020";
        db.Add(a);
        Assert.Equal(new[] { "A1", "B2" }, db.GetList().Select(p => p.BrandNumber));
        // A null filter lists every row.
        Assert.Equal(2, db.GetList(null).Count());
        Assert.Equal("2020", db.Get(p => p.BrandNumber == "A1").Year);
        Assert.Equal("B2", db.GetList(p => p.Year == "2022").Single().BrandNumber);
        Assert.Empty(db.GetList(p => p.Year == "1999"));
        Assert.Null(db.Get(p => p.Year == "1999"));
        db.Remove(a);
        Assert.Equal("B2", db.GetList().Single().BrandNumber);
        db.Clear();
        Assert.Empty(db.GetList());
        File.Delete(file);
    }

    [Fact]
    public void ColoursAreAddedUpdatedFoundRemovedAndCleared()
    {
        var file = Path.GetTempFileName();
        new PigeonDatabase(file).Add(new Pigeon { BrandNumber = "A1" });
        var db = new ColorDatabase(file);
        var blue = new Color { Name = "Blue" };
        db.Add(blue);
        db.Add(new Color { Name = "Red" });
        blue.Name = "Blue bar";
        db.Add(blue);
        Assert.Equal(new[] { "Blue bar", "Red" }, db.GetList().Select(c => c.Name));
        // The updated colour keeps the ColorId it got on its first Add.
        Assert.Equal(blue.ColorId, db.Get(c => c.Name == "Blue bar").ColorId);
        Assert.Empty(db.GetList(c => c.Name == "Green"));
        db.Remove(blue);
        // After blue is removed, only Red remains to match the filter.
        Assert.Equal("Red", db.GetList(c => c.ColorId > 0).Single().Name);
        db.Clear();
        Assert.Empty(db.GetList());
        Assert.Single(new PigeonDatabase(file).GetList());
        File.Delete(file);
    }
}
