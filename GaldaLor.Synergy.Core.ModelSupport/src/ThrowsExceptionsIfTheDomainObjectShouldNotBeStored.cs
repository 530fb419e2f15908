/*
 * Declares a callback type that takes one domain object and returns nothing.
 */
namespace GaldaLor.Synergy.Core.ModelSupport {
	/// <summary>
	/// With a void return, a handler can only report through side effects or exceptions.
	/// </summary>
	public delegate void ThrowsExceptionsIfTheDomainObjectShouldNotBeStored (object domainObject);
}
