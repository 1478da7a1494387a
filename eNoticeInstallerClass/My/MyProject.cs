/*
 * Hands out one MyComputer through the static Computer property, creating it on first read and
 * returning that same instance on every later read.
 */
using System.ComponentModel;
using System.Diagnostics;

namespace eNoticeInstallerClass.My
{
    [EditorBrowsable(EditorBrowsableState.Never)]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    internal static class MyProject
    {
        private static MyComputer computer;

        public static MyComputer Computer
        {
            [DebuggerHidden]
            get
            {
                // The null check makes creation lazy.
                if (computer == null)
                    computer = new MyComputer();
                return computer;
            }
        }
    }
}
