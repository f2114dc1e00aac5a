namespace NS_ProcResolver.My {
  [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
  [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")]
  internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.ApplicationBase {
    [global::System.Diagnostics.DebuggerNonUserCode()]
    public MyApplication() {
    }
  }

  [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
  [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")]
  internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer {
    [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
    [global::System.Diagnostics.DebuggerHidden()]
    public MyComputer() {
    }
  }

  [global::Microsoft.VisualBasic.HideModuleName()]
  [global::Microsoft.VisualBasic.CompilerServices.StandardModule()]
  [global::System.Runtime.CompilerServices.CompilerGenerated()]
  [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")]
  [global::System.Diagnostics.DebuggerNonUserCode()]
  internal static class MySettingsProperty {
    [global::System.Diagnostics.DebuggerHidden()]
    [global::System.ComponentModel.Design.HelpKeyword("My.Settings")]
    internal static global::NS_ProcResolver.My.MySettings Settings {
      [global::System.Diagnostics.DebuggerStepThrough()]
      get {
        return global::NS_ProcResolver.My.MySettings.Default;
      }
    }
  }
}
