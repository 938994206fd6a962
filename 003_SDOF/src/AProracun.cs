using System;

namespace SDOF
{
    /// <summary>
    /// Base of Proracun: the disposable pattern, as UlazniPodaci has it. Proracun overrides
    /// Dispose(bool) and hands on to this one.
    /// </summary>
    abstract class AProracun : IDisposable
    {
        protected virtual void Dispose(bool disposing)
        {
        }
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
