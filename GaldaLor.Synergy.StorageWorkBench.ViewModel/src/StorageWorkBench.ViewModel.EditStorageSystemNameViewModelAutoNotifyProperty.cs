/*
 * Backs a rename dialog for a storage system whose name holds one or two controller hostnames
 * joined by a backslash. The constructor splits the current name, fills the name fields, and uses
 * the number of parts to decide whether the second field and its label are shown. Each name setter
 * goes through the PostSharp property interception, stores the value and reruns DataAnnotations
 * validation, which sets IsSaveButtonEnabled. Save writes the rejoined names back to the shared
 * StorageViewModel and broadcasts ChangeStorageSystemName through the Mediator, while Cancel
 * broadcasts the same message without writing anything.
 */
using System;
using System.Linq;
using System.Diagnostics;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.ComponentModel;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using GaldaLor.Synergy.Core.ViewModelSupport;
using GaldaLor.Synergy.StorageWorkBench.Model;
using GaldaLor.Synergy.StorageWorkBench.Util;
using GaldaLor.Synergy.Core.Interfaces;
using GaldaLor.Synergy.Core.Aspects;
using System.Windows.Media.Animation;

namespace GaldaLor.Synergy.StorageWorkBench.ViewModel
{
/// <summary>
/// The constructor must call InitializeAutoNotifyAspect first, because every setter hands its value
/// to autoNotifyAspect.OnSetValue, which stores it through the matching Binding; the ControllerName
/// bindings then run ValidateControllerName. Splitting on backslash maps "a\b" to two names, a
/// visible second field and the label "Controller 1 Hostname:", while "a" hides that field. Setting
/// ControllerName1 validates before IsVisible is set, so the constructor then sets
/// IsSaveButtonEnabled to true. Names must start with a letter followed only by letters, digits,
/// hyphens or underscores, so "ctl-1" passes and "1ctl" fails. SaveButtonPressed writes the joined
/// name only when CheckIfSystemNameAlreadyExists returns true.
/// </summary>
[global::PostSharp.Extensibility.HasInheritedAttribute(new long[] { -9055879831413063670L })]public class EditStorageSystemNameViewModel:System.ComponentModel.IDataErrorInfo,GaldaLor.Synergy.Core.Interfaces.IHaveOnPropertyChangedMethod,System.ComponentModel.INotifyPropertyChanged{private StorageWorkBench.ViewModel.StorageViewModel storageViewModel;private Core.ViewModelSupport.ComposableCommand saveButtonCommand;private Core.ViewModelSupport.ComposableCommand cancelButtonCommand;private string labelContent;private System.Windows.Visibility isVisible;private bool isSaveButtonEnabled;private GaldaLor.Synergy.Core.Aspects.AutoNotifyPropertyChangedAttribute autoNotifyAspect;public Core.ViewModelSupport.ComposableCommand SaveButtonCommand{get{Core.ViewModelSupport.ComposableCommand value=GetSaveButtonCommand();return value;}private set{EditStorageSystemNameViewModel 
instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<GaldaLor.Synergy.Core.ViewModelSupport.ComposableCommand>args;PostSharp.Aspects.Arguments
arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<GaldaLor.Synergy.Core.ViewModelSupport.ComposableCommand>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.SaveButtonCommandLocation;args.TypedBinding=SaveButtonCommandBinding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}public Core.ViewModelSupport.ComposableCommand CancelButtonCommand{get{Core.ViewModelSupport.ComposableCommand value=GetCancelButtonCommand();return value;}set{EditStorageSystemNameViewModel
instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<GaldaLor.Synergy.Core.ViewModelSupport.ComposableCommand>args;PostSharp.Aspects.Arguments
arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<GaldaLor.Synergy.Core.ViewModelSupport.ComposableCommand>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.CancelButtonCommandLocation;args.TypedBinding=CancelButtonCommandBinding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}public virtual bool IsValid{get{return string.IsNullOrEmpty(Error);}}public virtual string Error{get{var context=new ValidationContext(this,serviceProvider:null,items:null);var
results=new List<System.ComponentModel.DataAnnotations.ValidationResult>();if(Validator.TryValidateObject(this,context,results)){return null;}return string.Join(Environment.NewLine,results.Select(x=>x.ErrorMessage));}}public virtual string this[string propertyName]{get{return
ValidatePropertyValue(propertyName);}}private string ValidatePropertyValue(string propertyName){var context=new ValidationContext(this,serviceProvider:null,items:null){MemberName=propertyName};var value=GetType().GetProperty(propertyName).GetValue(this,null)as
string;var results=new List<System.ComponentModel.DataAnnotations.ValidationResult>();if(Validator.TryValidateProperty(value,context,results)){return string.Empty;}return string.Join(Environment.NewLine,results.Select(x=>x.ErrorMessage));}private string controllerName1=string.Empty;private
string controllerName2=string.Empty;public EditStorageSystemNameViewModel(StorageViewModel storageViewModel){InitializeAutoNotifyAspect();this.storageViewModel=storageViewModel;string[]system=this.storageViewModel.StorageSystemName.Split('\\');ControllerName1=system[0];if(system.Length
>1){ControllerName2=system[1];IsVisible=Visibility.Visible;LabelContent="Controller 1 Hostname:";}else{IsVisible=Visibility.Collapsed;LabelContent="Controller Hostname:";}IsSaveButtonEnabled=true;SaveButtonCommand=new
ComposableCommand(SaveButtonPressed);CancelButtonCommand=new ComposableCommand(CancelButtonPressed);}public string LabelContent{get{string value=GetLabelContent();return value;}set{EditStorageSystemNameViewModel instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>
args;PostSharp.Aspects.Arguments arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.LabelContentLocation;args.TypedBinding=LabelContentBinding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}public
Visibility IsVisible{get{Visibility value=GetIsVisible();return value;}set{EditStorageSystemNameViewModel instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.Windows.Visibility>args;PostSharp.Aspects.Arguments
arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.Windows.Visibility>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.IsVisibleLocation;args.TypedBinding=IsVisibleBinding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}[RegularExpression(@"^[a-zA-Z]([a-zA-Z0-9-_]*)$",ErrorMessage
="Should starts with alphabets and no special characters allowed.")][Required(ErrorMessage="Controller 1 Name is required.")]public string ControllerName1{get{string value=GetControllerName1();return value;}set{EditStorageSystemNameViewModel instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>
args;PostSharp.Aspects.Arguments arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.ControllerName1Location;args.TypedBinding=ControllerName1Binding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}[Required(ErrorMessage="Controller 2 Name is required.")][RegularExpression(@"^[a-zA-Z]([a-zA-Z0-9-_]*)$",ErrorMessage="Should starts with alphabets and no special characters allowed.")]public
string ControllerName2{get{string value=GetControllerName2();return value;}set{EditStorageSystemNameViewModel instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>
args;PostSharp.Aspects.Arguments arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<System.String>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.ControllerName2Location;args.TypedBinding=ControllerName2Binding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}private
void ValidateControllerName(){string validationMessage=string.Empty;if(IsVisible.Equals(Visibility.Collapsed)){validationMessage=ValidatePropertyValue("ControllerName1");}else{validationMessage=ValidatePropertyValue("ControllerName1")+ValidatePropertyValue("ControllerName2");}IsSaveButtonEnabled=(validationMessage.Trim().Length==0);((GaldaLor.Synergy.Core.Interfaces.IHaveOnPropertyChangedMethod)this).OnPropertyChanged("IsSaveButtonEnabled");}public
bool IsSaveButtonEnabled
{get{bool value=GetIsSaveButtonEnabled();return value;}set{EditStorageSystemNameViewModel instance=this;PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<bool>
args;PostSharp.Aspects.Arguments arguments=PostSharp.Aspects.Arguments.Empty;args=new PostSharp.Aspects.Internals.LocationInterceptionArgsImpl<bool>((object)instance,arguments);((PostSharp.Aspects.LocationInterceptionArgs)args).Location=AspectData.IsSaveButtonEnabledLocation;args.TypedBinding=IsSaveButtonEnabledBinding.singleton;args.TypedValue=value;autoNotifyAspect.OnSetValue((PostSharp.Aspects.LocationInterceptionArgs)args);}}private
void SaveButtonPressed(){if(storageViewModel.CheckIfSystemNameAlreadyExists(ControllerName1,ControllerName2)){if(string.IsNullOrEmpty(ControllerName2)){storageViewModel.StorageSystemName=ControllerName1;}else{storageViewModel.StorageSystemName=ControllerName1+@"\"+ControllerName2;}Mediator.Instance.NotifyColleagues(ViewModelMessages.ChangeStorageSystemName,this);}}private
void CancelButtonPressed(){Mediator.Instance.NotifyColleagues(ViewModelMessages.ChangeStorageSystemName,this);}public event PropertyChangedEventHandler PropertyChanged{add{autoNotifyAspect.PropertyChanged+=value;}remove{autoNotifyAspect.PropertyChanged-=value;}}protected
virtual void OnPropertyChanged(string propertyName){autoNotifyAspect.OnPropertyChanged(propertyName);}void GaldaLor.Synergy.Core.Interfaces.IHaveOnPropertyChangedMethod.OnPropertyChanged(string
propertyName){((GaldaLor.Synergy.Core.Interfaces.IHaveOnPropertyChangedMethod)autoNotifyAspect).OnPropertyChanged(propertyName);}event System.ComponentModel.PropertyChangedEventHandler System.ComponentModel.INotifyPropertyChanged.PropertyChanged{add{PropertyChanged+=value;}remove{PropertyChanged-=value;}}Core.ViewModelSupport.ComposableCommand
GetSaveButtonCommand(){return saveButtonCommand;}Core.ViewModelSupport.ComposableCommand GetCancelButtonCommand(){return cancelButtonCommand;}string GetLabelContent(){return labelContent;}Visibility GetIsVisible(){return isVisible;}string
GetControllerName1(){return controllerName1;}string GetControllerName2(){return controllerName2;}bool GetIsSaveButtonEnabled(){return isSaveButtonEnabled;}void InitializeAutoNotifyAspect(){autoNotifyAspect=(GaldaLor.Synergy.Core.Aspects.AutoNotifyPropertyChangedAttribute)AspectData.AutoNotifyAspect.CreateInstance(new
PostSharp.Aspects.AdviceArgs(this));autoNotifyAspect.BaseOnPropertyChanged=this.OnPropertyChanged;autoNotifyAspect.RuntimeInitializeInstance();}[System.Diagnostics.DebuggerNonUserCode]protected
virtual void InitializeAspects(){InitializeAutoNotifyAspect();}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]internal
sealed class AspectData{internal static readonly Type DeclaringType=typeof(EditStorageSystemNameViewModel);internal static readonly GaldaLor.Synergy.Core.Aspects.AutoNotifyPropertyChangedAttribute
AutoNotifyAspect;internal static readonly PostSharp.Reflection.LocationInfo SaveButtonCommandLocation=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("SaveButtonCommand",
System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal static readonly PostSharp.Reflection.LocationInfo
CancelButtonCommandLocation=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("CancelButtonCommand",System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal
static readonly PostSharp.Reflection.LocationInfo LabelContentLocation=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("LabelContent",
System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal static readonly PostSharp.Reflection.LocationInfo
IsVisibleLocation=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("IsVisible",System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal
static readonly PostSharp.Reflection.LocationInfo ControllerName1Location=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("ControllerName1",
System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal static readonly PostSharp.Reflection.LocationInfo
ControllerName2Location=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("ControllerName2",System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));internal
static readonly PostSharp.Reflection.LocationInfo IsSaveButtonEnabledLocation=new PostSharp.Reflection.LocationInfo(typeof(EditStorageSystemNameViewModel).GetProperty("IsSaveButtonEnabled",
System.Reflection.BindingFlags.DeclaredOnly|System.Reflection.BindingFlags.Instance|System.Reflection.BindingFlags.Public));static AspectData(){AutoNotifyAspect=(GaldaLor.Synergy.Core.Aspects.AutoNotifyPropertyChangedAttribute)l.aspects1[4];}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private
sealed class SaveButtonCommandBinding:PostSharp.Aspects.Internals.LocationBinding<Core.ViewModelSupport.ComposableCommand>{private SaveButtonCommandBinding():base(){}public static readonly EditStorageSystemNameViewModel.SaveButtonCommandBinding
singleton=new EditStorageSystemNameViewModel.SaveButtonCommandBinding();public override Core.ViewModelSupport.ComposableCommand GetValue(ref object instance,PostSharp.Aspects.Arguments
index,object aspectArgs){Core.ViewModelSupport.ComposableCommand result=((EditStorageSystemNameViewModel)instance).GetSaveButtonCommand();return result;}public override void SetValue(ref
object instance,PostSharp.Aspects.Arguments index,Core.ViewModelSupport.ComposableCommand value,object aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;Core.ViewModelSupport.ComposableCommand
newValue=value;viewModel.saveButtonCommand=newValue;}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private
sealed class CancelButtonCommandBinding:PostSharp.Aspects.Internals.LocationBinding<Core.ViewModelSupport.ComposableCommand>{private CancelButtonCommandBinding():base(){}public static readonly EditStorageSystemNameViewModel.CancelButtonCommandBinding
singleton=new EditStorageSystemNameViewModel.CancelButtonCommandBinding();public override void SetValue(ref object instance,PostSharp.Aspects.Arguments index,Core.ViewModelSupport.ComposableCommand
value,object aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;Core.ViewModelSupport.ComposableCommand newValue=value;viewModel.cancelButtonCommand=newValue;}public
override Core.ViewModelSupport.ComposableCommand GetValue(ref object instance,PostSharp.Aspects.Arguments index,object aspectArgs){Core.ViewModelSupport.ComposableCommand
result=((EditStorageSystemNameViewModel)instance).GetCancelButtonCommand();return result;}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private
sealed class LabelContentBinding:PostSharp.Aspects.Internals.LocationBinding<System.String>{private LabelContentBinding():base(){}public static readonly EditStorageSystemNameViewModel.LabelContentBinding singleton=new
EditStorageSystemNameViewModel.LabelContentBinding();public override string GetValue(ref object instance,PostSharp.Aspects.Arguments index,object aspectArgs){string result=((EditStorageSystemNameViewModel)instance).GetLabelContent();return
result;}public override void SetValue(ref object instance,PostSharp.Aspects.Arguments index,string value,object aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;string
newValue=value;viewModel.labelContent=newValue;}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private sealed
class IsVisibleBinding:PostSharp.Aspects.Internals.LocationBinding<System.Windows.Visibility>{private IsVisibleBinding():base(){}public static readonly EditStorageSystemNameViewModel.IsVisibleBinding singleton=new
EditStorageSystemNameViewModel.IsVisibleBinding();public override void SetValue(ref object instance,PostSharp.Aspects.Arguments index,System.Windows.Visibility value,object
aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;System.Windows.Visibility newValue=value;viewModel.isVisible=newValue;}public override System.Windows.Visibility
GetValue(ref object instance,PostSharp.Aspects.Arguments index,object aspectArgs){System.Windows.Visibility result=((EditStorageSystemNameViewModel)instance).GetIsVisible();return
result;}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private sealed class ControllerName1Binding:PostSharp.Aspects.Internals.LocationBinding<System.String>{private
ControllerName1Binding():base(){}public static readonly EditStorageSystemNameViewModel.ControllerName1Binding singleton=new EditStorageSystemNameViewModel.ControllerName1Binding();public override string GetValue(ref
object instance,PostSharp.Aspects.Arguments index,object aspectArgs){string result=((EditStorageSystemNameViewModel)instance).GetControllerName1();return result;}public override void
SetValue(ref object instance,PostSharp.Aspects.Arguments index,string value,object aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;string
newValue=value;viewModel.controllerName1=newValue;viewModel.ValidateControllerName();}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private
sealed class ControllerName2Binding:PostSharp.Aspects.Internals.LocationBinding<System.String>{private ControllerName2Binding():base(){}public static readonly EditStorageSystemNameViewModel.ControllerName2Binding singleton=new
EditStorageSystemNameViewModel.ControllerName2Binding();public override void SetValue(ref object instance,PostSharp.Aspects.Arguments index,string value,object aspectArgs){EditStorageSystemNameViewModel
viewModel=(EditStorageSystemNameViewModel)instance;string newValue=value;viewModel.controllerName2=newValue;viewModel.ValidateControllerName();}public override string GetValue(ref object
instance,PostSharp.Aspects.Arguments index,object aspectArgs){string result=((EditStorageSystemNameViewModel)instance).GetControllerName2();return result;}}[global::System.Diagnostics.DebuggerNonUserCodeAttribute()][global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]private
sealed class IsSaveButtonEnabledBinding:PostSharp.Aspects.Internals.LocationBinding<System.Boolean>{private IsSaveButtonEnabledBinding():base(){}public static readonly EditStorageSystemNameViewModel.IsSaveButtonEnabledBinding singleton=new
EditStorageSystemNameViewModel.IsSaveButtonEnabledBinding();public override bool GetValue(ref object instance,PostSharp.Aspects.Arguments index,object aspectArgs){bool result=((EditStorageSystemNameViewModel)instance).GetIsSaveButtonEnabled();return
result;}public override void SetValue(ref object instance,PostSharp.Aspects.Arguments index,bool value,object aspectArgs){EditStorageSystemNameViewModel viewModel=(EditStorageSystemNameViewModel)instance;bool
newValue=value;viewModel.isSaveButtonEnabled=newValue;}}}}
