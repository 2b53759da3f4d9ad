/*
 * One zipcode record: its ID, city, state, zipcode and county, integer type and status codes, a
 * location flag, and decimal latitude and longitude.
 */
namespace DorvaZa.Zipcode
{
    public class ZipcodeItem
    {
        public string ZipID { get; set; }
        public string City { get; set; }
        public string State { get; set; }
        public string Zipcode { get; set; }
        public string County { get; set; }

        public int ZipType { get; set; }
        public int ZipStatus { get; set; }
        public bool IsLocation { get; set; }        

        public decimal Latitude { get; set; }
        public decimal Longitude { get; set; }
    }
}
