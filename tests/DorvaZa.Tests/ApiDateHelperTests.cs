/*
 * Tests that ApiDateHelper turns dates into plain wall-clock values with no time zone, checking
 * the value, its Kind and the text Json.NET writes for it.
 */
using System;
using DorvaZa;
using Newtonsoft.Json;
using Xunit;

namespace DorvaZa.Tests
{
    public class ApiDateHelperTests
    {
        [Fact]
        public void DateOnly_KeepsTheDayAtMidnightAndSendsNoOffset()
        {
            var d = ApiDateHelper.NoTimezoneDateOnly(new DateTime(2024, 3, 9, 14, 45, 59, DateTimeKind.Local));

            Assert.Equal(new DateTime(2024, 3, 9), d);
            Assert.Equal(DateTimeKind.Unspecified, d.Kind);
            // With Unspecified kind, Json.NET writes no offset or Z suffix.
            Assert.Equal("\"2024-03-09T00:00:00\"", JsonConvert.SerializeObject(d));
        }

        [Fact]
        public void DateTime_DropsSecondsAndKindButKeepsTheWallClock()
        {
            var d = ApiDateHelper.NoTimezoneDateTime(new DateTime(2024, 12, 31, 23, 59, 59, 900, DateTimeKind.Utc));

            // The 59 s 900 ms are cut off, not rounded up into the next year.
            Assert.Equal(new DateTime(2024, 12, 31, 23, 59, 0), d);
            Assert.Equal(DateTimeKind.Unspecified, d.Kind);
            Assert.Equal("\"2024-12-31T23:59:00\"", JsonConvert.SerializeObject(d));
        }
    }
}
