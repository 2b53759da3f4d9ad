using System;
using DorvaZa;
using Newtonsoft.Json;
using Xunit;

namespace DorvaZa.Tests
{
    public class ApiErrorTests
    {
        [Fact]
        public void NewError_HasEmptyTextsAndTheCurrentUtcDate()
        {
            var before = DateTime.UtcNow;
            var e = new ApiError();

            Assert.Equal("", e.Message);
            Assert.Equal("", e.Details);
            Assert.InRange(e.UtcDate, before, DateTime.UtcNow);
        }

        [Fact]
        public void ServerBodyWithOnlyAMessage_ReadsWithEmptyDetailsAndADate()
        {
            // The client reads the JSON after "ApiError:" into ApiError; fields the server leaves
            // out keep the constructor's values.
            var before = DateTime.UtcNow;
            var e = JsonConvert.DeserializeObject<ApiError>("{\"Message\":\"Session expired\"}");

            Assert.Equal("Session expired", e.Message);
            Assert.Equal("", e.Details);
            Assert.InRange(e.UtcDate, before, DateTime.UtcNow);
        }
    }
}
