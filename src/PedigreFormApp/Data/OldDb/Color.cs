/*
 * sqlite-net row for a color. ColorId is filled in by autoincrement on insert.
 */
using SQLite;

namespace PedigreFormApp.Data.OldDb
{
    public class Color
    {
        [PrimaryKey, AutoIncrement]
        public int ColorId { get; set; }

        public string Name{ get; set; }
    }
}
