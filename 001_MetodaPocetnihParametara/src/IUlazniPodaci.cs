/*
 * Declares eight read-write double properties that hold the input values; the interface sets no
 * ranges or defaults, so these depend on the implementing class.
 */
namespace MetodaPocetnihParametara
{
	public interface IUlazniPodaci
	{
		double MomentInercije { get; set; }
		double RasponGrede { get; set; }
		double ModulElasticnosti { get; set; }
		double MomentNaLevomKraju { get; set; }
		double MomentNaDesnomKraju { get; set; }
		double JednakoPodeljenoOpterecenje { get; set; }
		double AksijalnaSila { get; set; }
		double ProizvoljnoRastojanje { get; set; }
	}
}
