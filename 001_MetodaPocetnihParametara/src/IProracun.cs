/*
 * Declares calculations that each return a double from scalar inputs. Every one but RacunajK takes
 * a string ko. Callers can pass the results of RacunajK and RacunajFiNula as k and fiNula to the
 * methods that take x.
 */
namespace MetodaPocetnihParametara
{
	public interface IProracun
	{
		double RacunajVa(string ko, double L, double Ma, double Mb, double p);

		double RacunajVb(string ko, double L, double Ma, double Mb, double p);

		double RacunajK(double S, double E, double I);

		double RacunajFiNula(string ko, double k, double L, double Ma, double Mb, double E, double I, double p);

		/// <summary>
		/// Takes Rv in the position where RacunajNagib takes Va.
		/// </summary>
		double RacunajUgib(string ko, double x, double fiNula, double k, double Ma, double Rv, double p, double S);

		double RacunajNagib(string ko, double x, double fiNula, double k, double Ma, double Va, double p, double S);

		double RacunajMomentSavijanja(string ko, double x, double fiNula, double k, double Ma, double E, double I, double Va, double p);

		double RacunajPoprecnuSilu(string ko, double x, double Va, double p);
	}
}
