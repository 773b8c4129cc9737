/*
 * Wraps one SQLite file that holds the Pigeon table, using sqlite-net. Each method opens its own
 * connection, performs a single operation and disposes it. Every method does this while holding a
 * static lock, so calls from any PigeonDatabase instance in the process are serialized. The
 * constructor makes sure the table exists before any other call.
 */
using SQLite;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;

namespace PedigreFormApp.Data.OldDb
{
    public class PigeonDatabase
    {
        string _dbpath;
        public PigeonDatabase(string dbPath)
        {
            // recupera db
            _dbpath = dbPath;
            // creamos lo ficheros necesarios si no existen
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    connection.CreateTable<Pigeon>();
                }
            }
        }

        public void Clear()
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    connection.DropTable<Pigeon>();
                    // Recreating right after the drop leaves an empty table with the current
                    // schema.
                    connection.CreateTable<Pigeon>();
                }
            }
        }

        public Pigeon[] GetList()
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // Materializing with ToArray inside the using block means no query runs after
                    // the connection is disposed.
                    return connection.Table<Pigeon>().ToArray();
                }
            }

        }

        public void Add(Pigeon entity)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // Decides between insert and update by PigeonId. A pigeon with PigeonId 0
                    // finds no row and is inserted, getting a generated id. An existing PigeonId
                    // causes every column of that row to be overwritten.
                    var data = connection.Table<Pigeon>().FirstOrDefault(p => p.PigeonId == entity.PigeonId);

                    if (data == null)
                        connection.Insert(entity);
                    else
                        connection.Update(entity);
                }
            }
        }

        public Pigeon Get(Expression<Func<Pigeon, bool>> filter)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // Gives null when no pigeon matches the filter.
                    return connection.Table<Pigeon>().FirstOrDefault(filter);
                }
            }
        }

        /// <summary>
        /// A call with no arguments resolves to the parameterless GetList instead. This overload
        /// handles explicit filters, and a passed null returns the whole table.
        /// </summary>
        public IEnumerable<Pigeon> GetList(Expression<Func<Pigeon, bool>> filter = null)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    if (filter == null)
                    {
                        return connection.Table<Pigeon>().ToArray();
                    }
                    else
                    {
                        return connection.Table<Pigeon>().Where(filter).ToArray();
                    }
                }
            }

        }

        public void Remove(Pigeon entity)
        {
            lock (addlock)
            {
                using (var connection = new SQLiteConnection(_dbpath))
                {
                    // The delete matches on PigeonId only, so the other fields of the passed
                    // object are not checked.
                    connection.Delete(entity);
                }
            }
        }

        /// <summary>
        /// One static lock object guards all PigeonDatabase instances, independent of
        /// ColorDatabase's lock.
        /// </summary>
        private static object addlock = new object();

    }
}
