// Stands in for COM+ (System.EnterpriseServices.ServicedComponent), whose members Mono does not implement: with no
// COM+ host a component is a plain object, and Dispose releases it at once.
namespace System.EnterpriseServices
{
    public abstract class ServicedComponent : IDisposable
    {
        // COM+ asks this when it releases a pooled object; without a pool no object is kept.
        protected virtual bool CanBePooled() => false;

        public void Dispose() => GC.SuppressFinalize(this);
    }
}
