/*
 * Holds a parsed phone number as its country calling code plus national number digits.
 */
namespace Elsazo.ClientApps.ClickToShip.Helpers.Models
{
    public class PhoneNumberModel
    {
        public int CountryCode { get; set; }

        public ulong NationalNumber { get; set; }
    }
}
