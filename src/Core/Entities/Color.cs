/*
 * Database entity for a named color that belongs to one user through UserId.
 */
using Newtonsoft.Json;
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Core.Entities
{
    public class Color
    {
        [Key]
        public int Id { get; set; }
        public string Name { get; set; }
        public DateTime Dt { get; set; }
        public bool Bl { get; set; }
        public int UserId { get; set; }

        /// <summary>
        /// JsonIgnore keeps the owning user out of a serialized color.
        /// </summary>
        [JsonIgnore]
        [ForeignKey("UserId")]
        public User User { get; set; }
    }
}
