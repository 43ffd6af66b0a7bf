// Stand-in for the Windows Runtime location API (Windows.Devices.Geolocation). This machine has no
// location service: access is reported as Unspecified and no position is ever returned.
using System;
using System.Threading.Tasks;

namespace Windows.Devices.Geolocation
{
    /// <summary>
    /// Position types only hold the values they are built with; unlike Windows, which asks the user
    /// for access and returns a real position, both Geolocator calls finish at once with fixed
    /// results.
    /// </summary>
    public enum GeolocationAccessStatus { Unspecified = 0, Allowed = 1, Denied = 2 }

    public struct BasicGeoposition
    {
        public double Latitude { get; set; }
        public double Longitude { get; set; }
        public double Altitude { get; set; }
    }

    public class Geopoint
    {
        public Geopoint(BasicGeoposition position) { Position = position; }
        public BasicGeoposition Position { get; private set; }
    }

    public class Geocoordinate
    {
        public Geocoordinate(Geopoint point, DateTimeOffset timestamp) { Point = point; Timestamp = timestamp; }
        public Geopoint Point { get; private set; }
        public DateTimeOffset Timestamp { get; private set; }
    }

    public class Geoposition
    {
        public Geoposition(Geocoordinate coordinate) { Coordinate = coordinate; }
        public Geocoordinate Coordinate { get; private set; }
    }

    public class Geolocator
    {
        public static Task<GeolocationAccessStatus> RequestAccessAsync()
        {
            return Task.FromResult(GeolocationAccessStatus.Unspecified);
        }

        public Task<Geoposition> GetGeopositionAsync()
        {
            return Task.FromResult<Geoposition>(null);
        }
    }
}
