namespace GarraVanUpgrade.My
{

    [System.Diagnostics.DebuggerNonUserCode()]
    [System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
        private static System.Collections.Generic.List<System.WeakReference> __ENCList = new System.Collections.Generic.List<System.WeakReference>();

        [System.Diagnostics.DebuggerNonUserCode()]
        private static void __ENCAddToList(object value)
        {
            System.Threading.Monitor.Enter(__ENCList);
            try
            {
                if (__ENCList.Count == __ENCList.Capacity)
                {
                    int num = 0;
                    int num2 = __ENCList.Count - 1;
                    for (int i = 0; i <= num2; i++)
                    {
                        var item = __ENCList[i];
                        if (item.IsAlive)
                        {
                            if (i != num)
                                __ENCList[num] = __ENCList[i];
                            num += 1;
                        }
                    }

                    __ENCList.RemoveRange(num, __ENCList.Count - num);
                    __ENCList.Capacity = __ENCList.Count;
                }

                __ENCList.Add(new System.WeakReference(System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)));
            }
            finally
            {
                System.Threading.Monitor.Exit(__ENCList);
            }
        }

        [System.Diagnostics.DebuggerHidden()]
        [System.Diagnostics.DebuggerNonUserCode()]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        [System.STAThread()]
        static internal void Main(string[] Args)
        {
            try
            {
                System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(UseCompatibleTextRendering);
            }
            finally
            {
            }

            MyProject.Application.Run(Args);
        }

        [System.Diagnostics.DebuggerHidden()]
        [System.Diagnostics.DebuggerNonUserCode()]
        public MyApplication() : base(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        {
            __ENCAddToList(this);
            IsSingleInstance = false;
            EnableVisualStyles = true;
            SaveMySettingsOnExit = true;
            ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses;
        }

        [System.Diagnostics.DebuggerHidden()]
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void OnCreateMainForm()
        {
            MainForm = MyProject.Forms.GarraVanUpgrade;
        }
    }
}
