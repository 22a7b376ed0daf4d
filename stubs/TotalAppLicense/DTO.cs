// Stand-in for the data objects of the licence client package, which is not served.
namespace TotalAppLicense.DTO
{
    public class TStationDetail_DTO
    {
        public string StationCode { get; set; }
        public int Status { get; set; }
    }

    public class TStationList_DTO
    {
        public int status { get; set; }
        public string stationId { get; set; }
    }
}
