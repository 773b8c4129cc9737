/*
 * sqlite-net row for a pigeon. Category, color and genus are kept as text, unlike the nullable ids
 * in Core.Entities.Pigeon.
 */
using SQLite;

namespace PedigreFormApp.Data.OldDb
{
    public class Pigeon
    {
        [PrimaryKey, AutoIncrement]
        public int PigeonId { get; set; }

        public string BrandNumber { get; set; }
        public string Owner { get; set; }
        public string Category { get; set; }
        public string Color { get; set; }
        public string Genus { get; set; }
        public string Year { get; set; }
        public string Father { get; set; }
        public string Mother { get; set; }
        public string Note { get; set; }
        public string Photo { get; set; }
    }
}
