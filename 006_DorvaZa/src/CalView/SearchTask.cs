/*
 * Pairs a task returned by a search with its ViewDate.
 */
using System;

namespace DorvaZa.CalView
{
    public class SearchTask
    {
        public DateTime ViewDate { get; set; }
        public CalTask Task { get; set; }
    }
}
