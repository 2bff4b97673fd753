using System.Drawing;
namespace OSr.My.Resources
{
	/// <summary>
	///'A strongly-typed resource class, for looking up localized strings, etc.
	///'</summary>
	[global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), global::System.Diagnostics.DebuggerNonUserCodeAttribute(), global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute(), global::Microsoft.VisualBasic.HideModuleNameAttribute()]
	internal sealed class Resources
	{

		private static global::System.Resources.ResourceManager resourceMan;

		private static global::System.Globalization.CultureInfo resourceCulture;

		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		internal static global::System.Resources.ResourceManager ResourceManager
		{
			get
			{
				if (object.ReferenceEquals(resourceMan, null))
				{
					global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("OSr.Resources", typeof(Resources).Assembly);
					resourceMan = temp;
				}
				return resourceMan;
			}
		}

		[global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
		internal static global::System.Globalization.CultureInfo Culture
		{
			get
			{
				return resourceCulture;
			}
			set
			{
				resourceCulture = value;
			}
		}

		internal static Bitmap file_new
		{
			get
			{
				object obj = ResourceManager.GetObject("file_new", resourceCulture);
				return (Bitmap)obj;
			}
		}

		internal static Bitmap folder
		{
			get
			{
				object obj = ResourceManager.GetObject("folder", resourceCulture);
				return (Bitmap)obj;
			}
		}

		internal static Bitmap password_key_9431
		{
			get
			{
				object obj = ResourceManager.GetObject("password_key_9431", resourceCulture);
				return ((Bitmap)(obj));
			}
		}

		internal static Bitmap www_link
		{
			get
			{
				object obj = ResourceManager.GetObject("www_link", resourceCulture);
				return ((Bitmap)(obj));
			}
		}
	}

}
