/*
 * Stands in for PostSharp's build-time weaving of GaldaLor.Synergy.Core.Aspects.AutoNotifyPropertyChangedAttribute,
 * as a Fody weaver. For each class carrying the aspect (on itself, on a base class, or on one of its properties):
 * - if it lacks INotifyPropertyChanged, it gets the PropertyChanged event and a protected virtual
 *   OnPropertyChanged(string), unless it declares a PropertyChanged event of its own: then, as PostSharp leaves the
 *   members a class already has, the interface is given to that event and its own OnPropertyChanged is kept;
 *   if it lacks IHaveOnPropertyChangedMethod, it gets it, forwarding to OnPropertyChanged;
 * - the setter of each public, writable, declared instance property not marked [SuppressAutoNotification] nor
 *   named in AttributeExclusions is wrapped as the aspect's OnSetValue does: a reference-type value that is the
 *   current value (same reference) returns at once; otherwise the setter runs to its end, then OnPropertyChanged
 *   is called with the property's name and then with each name in its [AlsoNotifyForDerivedProperties].
 * PropertyChanged.Fody cannot be set up to do this: it raises right after the backing field is stored, not when
 * the setter completes, and raises AlsoNotifyFor names before the property's own.
 */
using System.Collections.Generic;
using System.Linq;
using Fody;
using Mono.Cecil;
using Mono.Cecil.Cil;
using Mono.Cecil.Rocks;

public class ModuleWeaver : BaseModuleWeaver
{
    const string Aspects = "GaldaLor.Synergy.Core.Aspects.";
    const string ClassAspect = Aspects + "AutoNotifyPropertyChangedAttribute";
    const string Notifying = "System.ComponentModel.INotifyPropertyChanged";
    const string HasOnPropertyChanged = "GaldaLor.Synergy.Core.Interfaces.IHaveOnPropertyChangedMethod";

    readonly HashSet<TypeDefinition> prepared = new HashSet<TypeDefinition>();

    public override IEnumerable<string> GetAssembliesForScanning()
    {
        return new[] { "mscorlib", "System", "netstandard", "GaldaLor.Synergy.Core.Aspects" };
    }

    public override bool ShouldCleanReference => false;

    /// <summary>
    /// Unlike PostSharp, which copies an instance-level aspect for each target object through
    /// CreateInstance, calls its RuntimeInitializeInstance and routes every intercepted setter
    /// through the aspect's advice at run time, this weaver never creates an aspect object. It only
    /// reads the aspect attributes as metadata at build time and writes the notification calls into
    /// the setters themselves, so no advice code of the aspect class runs when a woven setter is
    /// called.
    /// </summary>
    public override void Execute()
    {
        var classes = ModuleDefinition.GetTypes().Where(t => t.IsClass && t.BaseType != null && IsAspectClass(t)).ToList();
        foreach (var type in classes)
            Prepare(type);
        foreach (var type in classes)
            WeaveSetters(type);
    }

    static IEnumerable<TypeDefinition> SelfAndBases(TypeDefinition type)
    {
        for (var t = type; t != null; t = t.BaseType == null ? null : SafeResolve(t.BaseType))
            yield return t;
    }

    static TypeDefinition SafeResolve(TypeReference reference)
    {
        try { return reference.Resolve(); }
        catch (AssemblyResolutionException) { return null; }
    }

    static bool Has(ICustomAttributeProvider member, string attributeName)
    {
        return member.CustomAttributes.Any(a => a.AttributeType.FullName == attributeName);
    }

    static CustomAttribute NearestClassAspect(TypeDefinition type)
    {
        return SelfAndBases(type).Select(t => t.CustomAttributes.FirstOrDefault(a => a.AttributeType.FullName == ClassAspect))
                                 .FirstOrDefault(a => a != null);
    }

    static bool IsAspectClass(TypeDefinition type)
    {
        return NearestClassAspect(type) != null
               || type.Properties.Any(p => Has(p, ClassAspect) || Has(p, Aspects + "AutoNotifyPropertyAttribute"));
    }

    static bool Implements(TypeDefinition type, string interfaceName)
    {
        return SelfAndBases(type).Any(t => t.Interfaces.Any(i => i.InterfaceType.FullName == interfaceName));
    }

    void Prepare(TypeDefinition type)
    {
        if (!prepared.Add(type))
            return;
        var baseType = SafeResolve(type.BaseType);
        if (baseType != null && baseType.Module == ModuleDefinition && IsAspectClass(baseType))
            Prepare(baseType);
        if (!Implements(type, Notifying))
            IntroduceNotification(type);
        if (!Implements(type, HasOnPropertyChanged))
        {
            var raise = FindOnPropertyChanged(type);
            if (raise != null)
                IntroduceOnPropertyChangedInterface(type, raise);
        }
    }

    MethodReference FindOnPropertyChanged(TypeDefinition type)
    {
        var raise = SelfAndBases(type).SelectMany(t => t.Methods)
            .FirstOrDefault(m => m.Name == "OnPropertyChanged" && !m.IsStatic && m.Parameters.Count == 1
                                 && m.Parameters[0].ParameterType.FullName == "System.String"
                                 && (m.DeclaringType == type || !m.IsPrivate));
        return raise == null ? null : ModuleDefinition.ImportReference(raise);
    }

    MethodReference Import(string typeName, string methodName, int parameterCount)
    {
        return ModuleDefinition.ImportReference(FindTypeDefinition(typeName).Methods
            .First(m => m.Name == methodName && m.Parameters.Count == parameterCount
                        && (parameterCount != 1 || m.Parameters[0].ParameterType.FullName == "System.String")));
    }

    void IntroduceNotification(TypeDefinition type)
    {
        var own = type.Events.FirstOrDefault(e => e.Name == "PropertyChanged");
        if (own != null)
        {
            own.AddMethod.Attributes |= MethodAttributes.Virtual | MethodAttributes.NewSlot | MethodAttributes.Final;
            own.RemoveMethod.Attributes |= MethodAttributes.Virtual | MethodAttributes.NewSlot | MethodAttributes.Final;
            type.Interfaces.Add(new InterfaceImplementation(ModuleDefinition.ImportReference(FindTypeDefinition(Notifying))));
            return;
        }
        var handler = ModuleDefinition.ImportReference(FindTypeDefinition("System.ComponentModel.PropertyChangedEventHandler"));
        var field = new FieldDefinition("PropertyChanged", FieldAttributes.Private | FieldAttributes.NotSerialized, handler);
        type.Fields.Add(field);
        var propertyChanged = new EventDefinition("PropertyChanged", EventAttributes.None, handler)
        {
            AddMethod = EventAccessor("add_PropertyChanged", "Combine", field, handler),
            RemoveMethod = EventAccessor("remove_PropertyChanged", "Remove", field, handler),
        };
        type.Methods.Add(propertyChanged.AddMethod);
        type.Methods.Add(propertyChanged.RemoveMethod);
        type.Events.Add(propertyChanged);
        type.Interfaces.Add(new InterfaceImplementation(ModuleDefinition.ImportReference(FindTypeDefinition(Notifying))));

        // protected virtual void OnPropertyChanged(string propertyName): raises PropertyChanged(this, new PropertyChangedEventArgs(propertyName)).
        var raise = new MethodDefinition("OnPropertyChanged",
            MethodAttributes.Family | MethodAttributes.Virtual | MethodAttributes.NewSlot | MethodAttributes.HideBySig, TypeSystem.VoidReference);
        raise.Parameters.Add(new ParameterDefinition("propertyName", ParameterAttributes.None, TypeSystem.StringReference));
        var il = raise.Body.GetILProcessor();
        var invoke = il.Create(OpCodes.Ldarg_0);
        il.Emit(OpCodes.Ldarg_0);
        il.Emit(OpCodes.Ldfld, field);
        il.Emit(OpCodes.Dup);
        il.Emit(OpCodes.Brtrue, invoke);
        il.Emit(OpCodes.Pop);
        il.Emit(OpCodes.Ret);
        il.Append(invoke);
        il.Emit(OpCodes.Ldarg_1);
        il.Emit(OpCodes.Newobj, Import("System.ComponentModel.PropertyChangedEventArgs", ".ctor", 1));
        il.Emit(OpCodes.Callvirt, Import("System.ComponentModel.PropertyChangedEventHandler", "Invoke", 2));
        il.Emit(OpCodes.Ret);
        type.Methods.Add(raise);
    }

    MethodDefinition EventAccessor(string name, string delegateMethod, FieldDefinition field, TypeReference handler)
    {
        var accessor = new MethodDefinition(name, MethodAttributes.Public | MethodAttributes.HideBySig | MethodAttributes.SpecialName
            | MethodAttributes.Virtual | MethodAttributes.NewSlot | MethodAttributes.Final, TypeSystem.VoidReference);
        accessor.Parameters.Add(new ParameterDefinition("value", ParameterAttributes.None, handler));
        var il = accessor.Body.GetILProcessor();
        il.Emit(OpCodes.Ldarg_0);
        il.Emit(OpCodes.Ldarg_0);
        il.Emit(OpCodes.Ldfld, field);
        il.Emit(OpCodes.Ldarg_1);
        il.Emit(OpCodes.Call, Import("System.Delegate", delegateMethod, 2));
        il.Emit(OpCodes.Castclass, handler);
        il.Emit(OpCodes.Stfld, field);
        il.Emit(OpCodes.Ret);
        return accessor;
    }

    void IntroduceOnPropertyChangedInterface(TypeDefinition type, MethodReference raise)
    {
        var contract = FindTypeDefinition(HasOnPropertyChanged);
        var forward = new MethodDefinition(HasOnPropertyChanged + ".OnPropertyChanged",
            MethodAttributes.Private | MethodAttributes.Final | MethodAttributes.Virtual | MethodAttributes.NewSlot | MethodAttributes.HideBySig,
            TypeSystem.VoidReference);
        forward.Parameters.Add(new ParameterDefinition("propertyName", ParameterAttributes.None, TypeSystem.StringReference));
        forward.Overrides.Add(ModuleDefinition.ImportReference(contract.Methods.Single()));
        var il = forward.Body.GetILProcessor();
        il.Emit(OpCodes.Ldarg_0);
        il.Emit(OpCodes.Ldarg_1);
        il.Emit(OpCodes.Callvirt, raise);
        il.Emit(OpCodes.Ret);
        type.Methods.Add(forward);
        type.Interfaces.Add(new InterfaceImplementation(ModuleDefinition.ImportReference(contract)));
    }

    void WeaveSetters(TypeDefinition type)
    {
        var exclusions = (NearestClassAspect(type)?.Properties.Where(p => p.Name == "AttributeExclusions")
                             .Select(p => (CustomAttributeArgument[])p.Argument.Value).FirstOrDefault()
                         ?? new CustomAttributeArgument[0]).Select(a => (string)a.Value).ToList();
        var raise = FindOnPropertyChanged(type);
        foreach (var property in type.Properties.Where(p => p.SetMethod != null && p.SetMethod.HasBody && !p.SetMethod.IsStatic
                     && (p.SetMethod.IsPublic || (p.GetMethod != null && p.GetMethod.IsPublic))
                     && !Has(p, Aspects + "SuppressAutoNotificationAttribute") && !exclusions.Contains(p.Name)))
        {
            if (raise == null)
            {
                WriteWarning(type.FullName + " has no OnPropertyChanged(string): " + property.Name + " does not notify.");
                continue;
            }
            var names = new[] { property.Name }.Concat(property.CustomAttributes
                .Where(a => a.AttributeType.FullName == Aspects + "AlsoNotifyForDerivedPropertiesAttribute")
                .SelectMany(a => (CustomAttributeArgument[])a.ConstructorArguments[0].Value).Select(a => (string)a.Value));
            var body = property.SetMethod.Body;
            body.SimplifyMacros();
            var il = body.GetILProcessor();
            var end = il.Create(OpCodes.Nop);
            foreach (var ret in body.Instructions.Where(i => i.OpCode == OpCodes.Ret).ToList())
            {
                ret.OpCode = OpCodes.Br;
                ret.Operand = end;
            }
            il.Append(end);
            foreach (var name in names)
            {
                il.Emit(OpCodes.Ldarg_0);
                il.Emit(OpCodes.Ldstr, name);
                il.Emit(OpCodes.Callvirt, raise);
            }
            il.Emit(OpCodes.Ret);
            if (property.GetMethod != null && !property.PropertyType.IsGenericParameter
                && (property.PropertyType.IsArray || SafeResolve(property.PropertyType)?.IsValueType == false))
            {
                var first = body.Instructions[0];
                il.InsertBefore(first, il.Create(OpCodes.Ldarg_1));
                il.InsertBefore(first, il.Create(OpCodes.Ldarg_0));
                il.InsertBefore(first, il.Create(OpCodes.Call, property.GetMethod));
                il.InsertBefore(first, il.Create(OpCodes.Bne_Un, first));
                il.InsertBefore(first, il.Create(OpCodes.Ret));
            }
            body.OptimizeMacros();
        }
    }
}
