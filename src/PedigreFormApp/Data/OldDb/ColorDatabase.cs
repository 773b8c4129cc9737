/*
 * Wraps one SQLite file that holds the Color table, using sqlite-net. Every method opens a fresh
 * connection, does one operation and disposes the connection. All of this runs inside a lock on a
 * static object, so calls from any ColorDatabase instance in the process run one at a time. The
 * constructor creates the table when it is missing, so the later calls can rely on it.
 */
using SQLite;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;

namespace PedigreFormApp.Data.OldDb
{
    public class ColorDatabase
    {
        string _dbpath;
        public ColorDatabase(string dbPath)
        {
            // recupera db
            _dbpath = dbPath;
            // creamos lo ficheros necesarios si no existen
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    connection.CreateTable<Color>();
                }
            }
        }

        public void Clear()
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    connection.DropTable<Color>();
                    // Dropping and then recreating the table removes every row, while the database
                    // file itself stays.
                    connection.CreateTable<Color>();
                }
            }
        }

        public Color[] GetList()
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // ToArray reads every row before the using block disposes the connection, so
                    // the caller gets data that no longer depends on it.
                    return connection.Table<Color>().ToArray();
                }
            }

        }

        public void Add(Color entity)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // Works as an upsert keyed on ColorId. A new color with ColorId 0 matches no
                    // row, so it is inserted and receives its generated id. A color whose ColorId
                    // is already stored is updated in place.
                    var data = connection.Table<Color>().FirstOrDefault(p => p.ColorId == entity.ColorId);

                    if (data == null)
                        connection.Insert(entity);
                    else
                        connection.Update(entity);
                }
            }
        }

        /// <summary>
        /// Returns the first row that matches the filter, or null when none does.
        /// </summary>
        public Color Get(Expression<Func<Color, bool>> filter)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    return connection.Table<Color>().FirstOrDefault(filter);
                }
            }
        }

        /// <summary>
        /// A call with no arguments binds to the parameterless GetList above. This overload runs
        /// only when a filter argument is passed, and a passed null falls back to every row.
        /// </summary>
        public IEnumerable<Color> GetList(Expression<Func<Color, bool>> filter = null)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    if (filter == null)
                    {
                        return connection.Table<Color>().ToArray();
                    }
                    else
                    {
                        return connection.Table<Color>().Where(filter).ToArray();
                    }
                }
            }

        }

        public void Remove(Color entity)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // sqlite-net deletes by primary key, so only ColorId of the passed object
                    // decides which row goes.
                    connection.Delete(entity);
                }
            }
        }

        /// <summary>
        /// Static, so one lock is shared by every ColorDatabase instance but is separate from the
        /// lock in PigeonDatabase.
        /// </summary>
        private static object addlock = new object();

    }
}
