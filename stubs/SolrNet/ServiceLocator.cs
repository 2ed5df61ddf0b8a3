// Stand-in for Microsoft.Practices.ServiceLocation as SolrNet's Startup uses it: one process-wide
// container that Startup.Init fills and ServiceLocator.Current reads.
using System;
using System.Collections.Generic;

namespace Microsoft.Practices.ServiceLocation
{
    public interface IServiceLocator
    {
        TService GetInstance<TService>();
    }

    public static class ServiceLocator
    {
        private static readonly Container container = new Container();

        public static IServiceLocator Current { get { return container; } }

        internal static void Register(Type type, object instance) { container.Register(type, instance); }

        private class Container : IServiceLocator
        {
            private readonly Dictionary<Type, object> instances = new Dictionary<Type, object>();

            public void Register(Type type, object instance)
            {
                lock (instances)
                {
                    if (instances.ContainsKey(type))
                        throw new ApplicationException(string.Format("Key '{0}' already registered in container", type));
                    instances.Add(type, instance);
                }
            }

            public TService GetInstance<TService>()
            {
                lock (instances)
                {
                    object instance;
                    if (!instances.TryGetValue(typeof(TService), out instance))
                        throw new InvalidOperationException(string.Format("No instance of '{0}' is registered", typeof(TService)));
                    return (TService)instance;
                }
            }
        }
    }
}
