/*
 * Wraps the PhoneNumbers library's shared PhoneNumberUtil instance to find numbers in free text,
 * look up a region's calling code and test whether a number is possible.
 */
using Elsazo.ClientApps.ClickToShip.Helpers.Models;
using System.Collections.Generic;
using System.Linq;
using PhoneNumbers;

namespace Elsazo.ClientApps.ClickToShip.Helpers
{
    public class PhoneNumberHelper
    {
        public List<PhoneNumberModel> FindNumbers(string text, string regionCode)
        {
            // Keeps only each match's country code and national number, so the match position and
            // any extension are dropped.
            return PhoneNumberUtil.GetInstance().FindNumbers(text, regionCode).ToList().ConvertAll(x =>
            new PhoneNumberModel
            {
                CountryCode = x.Number.CountryCode,
                NationalNumber = x.Number.NationalNumber
            });
        }

        public int GetCountryCodeForRegion(string regionCode)
        {
            return PhoneNumberUtil.GetInstance().GetCountryCodeForRegion(regionCode);
        }

        /// <summary>
        /// Checks only whether the length is plausible, not full validity.
        /// </summary>
        public bool IsPossibleNumber(string number, string regionCode)
        {
            return PhoneNumberUtil.GetInstance().IsPossibleNumber(number, regionCode);
        }
    }
}
