using System;
namespace MetodaPocetnihParametara
{
	/// <summary>
	/// omogućava nasleđivanje svim klasama koje ga nasleduju (na njih se projorata metoda definisana u klasi)
	/// In an abstract class, you can mark some methods as abstract, which means "I won't implement this, but I insist that concrete descendants do."
	/// </summary>
	public abstract class AProracun : IProracun{

		public abstract double RacunajVa(string ko, double L, double Ma, double Mb, double p);
		public abstract double RacunajVb(string ko, double L, double Ma, double Mb, double p);
		public abstract double RacunajK(double S, double E, double I);
		public abstract double RacunajFiNula(string ko, double k, double L, double Ma, double Mb, double E, double I, double p);
		public abstract double RacunajUgib(string ko, double x, double fiNula, double k, double Ma, double Rv, double p, double S);
		public abstract double RacunajNagib(string ko, double x, double fiNula, double k, double Ma, double Va, double p, double S);
		public abstract double RacunajMomentSavijanja(string ko, double x, double fiNula, double k, double Ma, double E, double I, double Va, double p);
		public abstract double RacunajPoprecnuSilu(string ko, double x, double Va, double p);
	}

	public class Proracun : AProracun{
			public Proracun(){
			}

			#region RacunajVaVb
			/// <summary>
			/// Proračun vrednosti reakcije Va
			/// </summary>
			/// <param name="ko">Parametar koji opredeljuje opterećenje sila</param>
			/// <param name="L">dužina grede</param>
			/// <param name="Ma">Moment u tački A</param>
			/// <param name="Mb">Moment u tački B</param>
			/// <param name="p">Intenzitet opterećenja</param>
			/// <returns>Vrednost veličine Va</returns>
			public override double RacunajVa(string ko, double L, double Ma, double Mb, double p){
				// The load case is picked by exact string match; any other value of ko returns 0
				// in every method here.
				if(ko == "Ma"){
					// Va and Vb have opposite signs for an end moment, so they always add to zero.
					// Example: Ma=10, L=5 gives Va=-2, Vb=2.
					return -(Ma/L);
				}
				if(ko == "Mb"){
					return Mb/L;
				}
				if(ko == "p"){
					// The uniform load is split evenly: p=4, L=6 gives Va=Vb=12.
					return 0.5*p*L;
				}
				return 0;
			}

			/// <summary>
			/// Proračun vrednosti reakcije Vb
			/// </summary>
			/// <param name="ko">Parametar koji opredeljuje opterećenje sila</param>
			/// <param name="L">dužina grede</param>
			/// <param name="Ma">Moment u tački A</param>
			/// <param name="Mb">Moment u tački B</param>
			/// <param name="p">Intenzitet opterećenja</param>
			/// <returns>Vrednost veličine Vb</returns>
			public override double RacunajVb(string ko, double L, double Ma, double Mb, double p){
				if(ko == "Ma"){
					return Ma/L;
				}
				if(ko == "Mb"){
					return -(Mb/L);
				}
				if(ko == "p"){
					return 0.5*p*L;
				}
				return 0;
			}
			#endregion
			
			#region RacunajK
			public override double RacunajK(double S, double E, double I){
				return Math.Sqrt(Math.Abs(S)/(E*I));
			}
			#endregion

			#region RacunajFiNula
			public override double RacunajFiNula(string ko, double k, double L, double Ma, double Mb, double E, double I, double p){
				if(ko == "Ma"){
					// The sin(kL) denominator is zero when kL is a multiple of pi, so the slope
					// becomes infinite or NaN there. Small kL loses precision.
					return Ma*L/(E*I)*((Math.Sin(k*L)-k*L*Math.Cos(k*L))/(Math.Pow(k*L, 2)*Math.Sin(k*L)));
				}
				if(ko == "Mb"){
					return Mb*L/(E*I)*((k*L-Math.Sin(k*L))/(Math.Pow(k*L, 2)*Math.Sin(k*L)));
				}
				if(ko == "p"){
					// Same singularity at sin(kL)=0; the (1-cos kL)/sin kL term equals tan(kL/2).
					return p*Math.Pow(L, 3)/(24*E*I)*(24/Math.Pow(k*L, 3))*((1-Math.Cos(k*L))/Math.Sin(k*L)-(k*L)/2);
				}
				return 0;
			}
			#endregion

			#region RacunajUgib
			public override double RacunajUgib(string ko, double x, double fiNula, double k, double Ma, double Rv, double p, double S){
				if(ko == "Ma"){
					// The series uses fiNula, the slope at x=0, as its initial parameter; at x=0
					// every term is zero, so deflection at support A is zero.
					return fiNula*Math.Sin(k*x)/k-Ma*(1-Math.Cos(k*x))/S-Rv*(k*x-Math.Sin(k*x))/(k*S);
				}
				if(ko == "Mb"){
					return fiNula*Math.Sin(k*x)/k-Rv*(k*x-Math.Sin(k*x))/(k*S);
				}
				if(ko == "p"){
					// The last two terms add the uniform load; for small kx they nearly cancel, so
					// results near x=0 are sensitive to rounding.
					return fiNula*Math.Sin(k*x)/k-Rv*(k*x-Math.Sin(k*x))/(k*S)+p*Math.Pow(x, 2)/(2*S)-p*(1-Math.Cos(k*x))/(Math.Pow(k, 2)*S);
				}
				return 0;
			}
			#endregion

			#region RacunajNagib
			public override double RacunajNagib(string ko, double x, double fiNula, double k, double Ma, double Rv, double p, double S){
				if(ko == "Ma"){
					// This is the derivative of the deflection formula for the same case; keep the
					// two in step when either changes.
					return fiNula*Math.Cos(k*x)-Ma*k*Math.Sin(k*x)/S-Rv*(1-Math.Cos(k*x))/S;
				}
				if(ko == "Mb"){
					return fiNula*Math.Cos(k*x)-Rv*(1-Math.Cos(k*x))/S;
				}
				if(ko == "p"){
					return fiNula*Math.Cos(k*x)-Rv*(1-Math.Cos(k*x))/S+p*x/S-p*Math.Sin(k*x)/(k*S);
				}
				return 0;
			}
			#endregion

			#region RacunajMomentSavijanja
			public override double RacunajMomentSavijanja(string ko, double x, double fiNula, double k, double Ma, double E, double I, double Rv, double p){
				if(ko == "Ma"){
					// At x=0 this reduces to Ma, the applied end moment; for the Mb case the
					// moment at A is zero.
					return fiNula*E*I*k*Math.Sin(k*x)+Ma*Math.Cos(k*x)+Rv*Math.Sin(k*x)/k;
				}
				if(ko == "Mb"){
					return fiNula*E*I*k*Math.Sin(k*x)+Rv*Math.Sin(k*x)/k;
				}
				if(ko == "p"){
					// At x=0 the last two terms cancel, so the moment at support A is zero under
					// uniform load.
					return fiNula*E*I*k*Math.Sin(k*x)+Rv*Math.Sin(k*x)/k-p/Math.Pow(k, 2)+p*Math.Cos(k*x)/Math.Pow(k, 2);
				}
				return 0;
			}
			#endregion

			#region RacunajPoprecnuSilu
			public override double RacunajPoprecnuSilu(string ko, double x, double Rv, double p){
				if(ko == "Ma"){
					return Rv;
				}
				if(ko == "Mb"){
					return Rv;
				}
				if(ko == "p"){
					// Shear falls linearly from Va at x=0; with Va=pL/2 it reaches -pL/2 at x=L.
					return Rv-p*x;
				}
				return 0;
			}
			#endregion

	}
}
