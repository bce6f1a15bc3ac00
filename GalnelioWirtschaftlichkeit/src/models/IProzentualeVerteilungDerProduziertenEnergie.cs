/*
 * Splits produced energy into percentages for grid feed-in, self-consumption and direct marketing.
 */
namespace Galnelio.Wirtschaftlichkeit.models {
    public interface IProzentualeVerteilungDerProduziertenEnergie {
        double NetzeinspeisungInProzent { get; set; }
        double EigenverbrauchInProzent { get; set; }
        double DirektvermarktungInProzent { get; set; }
    }
}
