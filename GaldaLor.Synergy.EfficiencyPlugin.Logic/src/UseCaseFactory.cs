/*
 * Pairs a name with a delegate that builds an IUseCase, so callers can create a chosen kind of use
 * case without knowing its concrete class. MakeUseCase without arguments passes the stored Name to
 * the delegate, while the other overload passes the caller's name instead.
 */
using System;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    /// <summary>
    /// Makes use cases.
    /// </summary>
    [Serializable]
    public class UseCaseFactory : IUseCaseFactory
    {
        /// <summary>
        /// The type of method for making a use case from this factory.
        /// </summary>
        public delegate IUseCase UseCaseFactoryMethod(string name);

        /// <summary>
        /// Constructor with name and factory method.
        /// </summary>
        public UseCaseFactory(string name, UseCaseFactoryMethod factoryMethod)
        {
            this.Name = name;
            this.FactoryMethod = factoryMethod;
        }

        /// <summary>
        /// Default constructor.
        /// </summary>
        public UseCaseFactory()
            : this(Guid.NewGuid().ToString(), (n) => new GenericUseCase())
        { }

        /// <summary>
        /// The default constructor sets this to a new GUID string. It pairs it with a delegate that
        /// ignores its name argument and returns a GenericUseCase built by that class's default
        /// constructor.
        /// </summary>
        public string Name { get; set; }
        public UseCaseFactoryMethod FactoryMethod { get; set; }

        public IUseCase MakeUseCase()
        {
            return FactoryMethod(Name); 
        }

        public IUseCase MakeUseCase(string name)
        {
            return FactoryMethod(name);
        }
    }
}
