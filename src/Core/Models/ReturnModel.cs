/*
 * Reply envelope from the API: a success flag, a message and untyped content.
 */
using System.ComponentModel.DataAnnotations.Schema;

namespace Core.Models
{
    public class ReturnModel
    {
        public bool Success { get; set; }
        public string Message { get; set; }
        public object Content { get; set; }
    }
}
