using System.ComponentModel;
using System.Diagnostics;
using System.CodeDom.Compiler;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FuelEmployeeCtrl.My {
	[
		global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never),
		global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")
	]
	internal class MyComputer : Microsoft.VisualBasic.Devices.Computer {
		[DebuggerHidden, EditorBrowsable(EditorBrowsableState.Never)]
		public MyComputer() : base() {
		}
	}
}
