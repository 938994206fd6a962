namespace MetodaPocetnihParametara {
	/// <summary>
	/// Plain storage of the inputs. Setters accept any value without checks; Podaci checks them
	/// first.
	/// </summary>
	class UlazniPodaci : IUlazniPodaci {
		public double MomentInercije { get; set; }
		public double RasponGrede { get; set; }
		public double ModulElasticnosti { get; set; }
		public double MomentNaLevomKraju { get; set; }
		public double MomentNaDesnomKraju { get; set; }
		public double JednakoPodeljenoOpterecenje { get; set; }
		public double AksijalnaSila { get; set; }
		public double ProizvoljnoRastojanje { get; set; }
	}
}
