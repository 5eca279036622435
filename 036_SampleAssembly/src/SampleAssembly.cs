/*
 * Declares two empty classes with no-argument constructors that differ only in whether the Legacy
 * custom attribute is applied.
 */
using VisualBasic = Microsoft.VisualBasic;
namespace SampleAssembly {
	[CustomAttribute.Legacy(CustomAttribute.PlatformType.VisualStudio, "Alex", "2003-12-01")]
	public class ClassWithAttribute {
		public ClassWithAttribute() {
		}

	}

	public class ClassWithoutAttribute {
		public ClassWithoutAttribute() {
		}

	}

}
