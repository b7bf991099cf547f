/*
 * Supplies the project's shared objects (computer, application, user, forms and web services)
 * through static properties that each create their object lazily, one per thread.
 * ThreadSafeObjectProvider<T> keeps its value in a thread-static field, so the first read on a
 * thread builds an instance with Activator and later reads on that thread return it, while another
 * thread gets its own. MyForms hands out the update form through a property that rebuilds it when
 * missing or disposed, refuses recursive construction of a form type, and disposes it when set to
 * null.
 */
using System;
using System.Runtime.CompilerServices;

namespace UpdateGalviRio.My
{
    [global::Microsoft.VisualBasic.CompilerServices.StandardModule]
    [global::Microsoft.VisualBasic.HideModuleName]
    [global::System.CodeDom.Compiler.GeneratedCode("MyTemplate", "11.0.0.0")]
    internal sealed class MyProject
    {
        /// <summary>
        /// Each provider is a separate closed generic type, so each has its own thread-static slot;
        /// the object behind Application, Computer and the rest is therefore per thread, not per
        /// process.
        /// </summary>
        private static readonly MyProject.ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new MyProject.ThreadSafeObjectProvider<MyComputer>();
        private static readonly MyProject.ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new MyProject.ThreadSafeObjectProvider<MyApplication>();
        private static readonly MyProject.ThreadSafeObjectProvider<Microsoft.VisualBasic.ApplicationServices.User> m_UserObjectProvider = new MyProject.ThreadSafeObjectProvider<Microsoft.VisualBasic.ApplicationServices.User>();
        private static MyProject.ThreadSafeObjectProvider<MyProject.MyForms> m_MyFormsObjectProvider = new MyProject.ThreadSafeObjectProvider<MyProject.MyForms>();
        private static readonly MyProject.ThreadSafeObjectProvider<MyProject.MyWebServices> m_MyWebServicesObjectProvider = new MyProject.ThreadSafeObjectProvider<MyProject.MyWebServices>();

        /// <summary>
        /// Every read goes to the provider: the first read on a thread creates the object and later
        /// reads on that same thread return it unchanged.
        /// </summary>
        [global::System.ComponentModel.Design.HelpKeyword("My.Computer")]
        internal static MyComputer Computer
        {
            [global::System.Diagnostics.DebuggerHidden]
            get
            {
                return MyProject.m_ComputerObjectProvider.GetInstance;
            }
        }

        [global::System.ComponentModel.Design.HelpKeyword("My.Application")]
        internal static MyApplication Application
        {
            [global::System.Diagnostics.DebuggerHidden]
            get
            {
                return MyProject.m_AppObjectProvider.GetInstance;
            }
        }

        [global::System.ComponentModel.Design.HelpKeyword("My.User")]
        internal static Microsoft.VisualBasic.ApplicationServices.User User
        {
            [global::System.Diagnostics.DebuggerHidden]
            get
            {
                return MyProject.m_UserObjectProvider.GetInstance;
            }
        }

        /// <summary>
        /// Because MyForms itself comes from a per-thread provider, a form created through Forms on
        /// one thread is not reached through Forms on another thread.
        /// </summary>
        [global::System.ComponentModel.Design.HelpKeyword("My.Forms")]
        internal static MyProject.MyForms Forms
        {
            [global::System.Diagnostics.DebuggerHidden]
            get
            {
                return MyProject.m_MyFormsObjectProvider.GetInstance;
            }
        }
 
        [global::System.ComponentModel.Design.HelpKeyword("My.WebServices")]
        internal static MyProject.MyWebServices WebServices
        {
            [global::System.Diagnostics.DebuggerHidden]
            get
            {
                return MyProject.m_MyWebServicesObjectProvider.GetInstance;
            }
        } 

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::Microsoft.VisualBasic.MyGroupCollection("System.Windows.Forms.Form", "Create__Instance__", "Dispose__Instance__", "My.MyProject.Forms")]
        internal sealed class MyForms
        {
            /// <summary>
            /// Thread-static set of form types currently under construction on this thread; only
            /// the keys matter, the stored values are null. It starts null and is created on first
            /// need.
            /// </summary>
            [global::System.ThreadStatic]
            private static global::System.Collections.Hashtable m_FormBeingCreated;

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public frmUpdateGalviRio m_frmUpdateGalviRio;

            /// <summary>
            /// Returns Instance when it is a live form; otherwise builds a new T. The type is
            /// recorded in m_FormBeingCreated before construction and removed afterwards, so if T's
            /// constructor reads the same Forms property, the nested call finds the key and throws
            /// InvalidOperationException instead of recursing without end.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden]
            private static T Create__Instance__<T>([global::System.ComponentModel.Bindable(false)] T Instance) where T : global::System.Windows.Forms.Form, new()
            {
                // Always returns true so it can sit inside the exception filter: it records the
                // exception with ProjectData and leaves the null test on InnerException to decide
                // whether the catch runs.
                bool SetProjectError(global::System.Exception exception) 
                {
                    global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(exception);
                    return true;
                }
                T result;
                // A form that has been closed and disposed counts as missing, so the next read
                // gets a fresh form rather than a dead one.
                if (Instance == null || Instance.IsDisposed)
                {
                    if (MyProject.MyForms.m_FormBeingCreated != null)
                    {
                        if (MyProject.MyForms.m_FormBeingCreated.ContainsKey(typeof(T)))
                        {
                            throw new global::System.InvalidOperationException(global::Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_RecursiveFormCreate", new string[0]));
                        }
                    }
                    else
                    {
                        MyProject.MyForms.m_FormBeingCreated = new global::System.Collections.Hashtable();
                    }
                    MyProject.MyForms.m_FormBeingCreated.Add(typeof(T), null);
                    try
                    {
                        // Activator wraps any exception thrown by T's constructor in
                        // TargetInvocationException, which the catch below unwraps.
                        return Activator.CreateInstance<T>();
                    }
                    catch (global::System.Reflection.TargetInvocationException ex) when (SetProjectError(ex) && ex.InnerException != null)
                    {
                        // The constructor's own exception is rethrown as InvalidOperationException
                        // carrying its message and kept as InnerException; when InnerException is
                        // null the filter fails and the original exception propagates unchanged.
                        throw new global::System.InvalidOperationException(global::Microsoft.VisualBasic.CompilerServices.Utils.GetResourceString("WinForms_SeeInnerException", new string[]
						{
							ex.InnerException.Message
						}), ex.InnerException);
                    }
                    finally
                    {
                        // Runs on success and failure alike, so a constructor that threw does not
                        // leave the type marked; otherwise every later read would be rejected as
                        // recursive.
                        MyProject.MyForms.m_FormBeingCreated.Remove(typeof(T));
                    }
                }
                result = Instance;
                return result;
            }

            /// <summary>
            /// The ref parameter lets this clear the caller's field itself, so the property's next
            /// read creates a new form.
            /// </summary>
            [global::System.Diagnostics.DebuggerHidden]
            private void Dispose__Instance__<T>(ref T instance) where T : global::System.Windows.Forms.Form
            {
                instance.Dispose();
                instance = default(T);
            }

            [global::System.Diagnostics.DebuggerHidden]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public MyForms()
            {
            }

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override bool Equals(object o)
            {
                return base.Equals(RuntimeHelpers.GetObjectValue(o));
            }

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override int GetHashCode()
            {
                return base.GetHashCode();
            }

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            internal new Type GetType()
            {
                return typeof(MyProject.MyForms);
            }

            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public override string ToString()
            {
                return base.ToString();
            }

            public frmUpdateGalviRio frmUpdateGalviRio
            {
                [global::System.Diagnostics.DebuggerHidden]
                get
                {
                    // Writing the result back to the field means every read returns the same form
                    // until it is disposed, after which the next read replaces it.
                    this.m_frmUpdateGalviRio = MyProject.MyForms.Create__Instance__<frmUpdateGalviRio>(this.m_frmUpdateGalviRio);
                    return this.m_frmUpdateGalviRio;
                }
                [global::System.Diagnostics.DebuggerHidden]
                set
                {
                    // Assigning the value already held does nothing, any other non-null value
                    // throws, and null disposes the current form and clears the field. Example:
                    // with an open form stored, assigning null disposes it; with the field already
                    // null, assigning null matches and nothing happens.
                    if (value != this.m_frmUpdateGalviRio)
                    {
                        if (value != null)
                        {
                            throw new global::System.ArgumentException("Property can only be set to Nothing");
                        }
                        this.Dispose__Instance__<frmUpdateGalviRio>(ref this.m_frmUpdateGalviRio);
                    }
                }
            }

        }

        /// <summary>
        /// Its helpers create an instance only when the reference is null and, unlike the form
        /// helpers, clear a reference without disposing it and never check IsDisposed.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::Microsoft.VisualBasic.MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", "")]
        internal sealed class MyWebServices
        {
			[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
			[global::System.Diagnostics.DebuggerHidden]
			public override bool Equals(object o)
            {
				return base.Equals(RuntimeHelpers.GetObjectValue(o));
			}

			[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
			[global::System.Diagnostics.DebuggerHidden]
			public override int GetHashCode()
            {
				return base.GetHashCode();
			}

			[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
			[global::System.Diagnostics.DebuggerHidden]
			internal new Type GetType()
            {
				return typeof(MyProject.MyWebServices);
			}

			[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
			[global::System.Diagnostics.DebuggerHidden]
			public override string ToString()
            {
				return base.ToString();
			}

            [global::System.Diagnostics.DebuggerHidden]
            private static T Create__Instance__<T>([global::System.ComponentModel.Bindable(false)] T instance) where T : new()
            {
                if (instance == null)
                {
                    return Activator.CreateInstance<T>();
                }
                return instance;
            }

            [global::System.Diagnostics.DebuggerHidden]
            private void Dispose__Instance__<T>(ref T instance)
            {
                instance = default(T);
            }

            [global::System.Diagnostics.DebuggerHidden]
            [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
            public MyWebServices()
            {
            }
        }

        [global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
        [global::System.Runtime.InteropServices.ComVisible(false)]
        internal sealed class ThreadSafeObjectProvider<T> where T : new()
        {
            /// <summary>
            /// ThreadStatic on a static field of a generic class gives one slot per closed type per
            /// thread, starting at default(T) on each thread.
            /// </summary>
            [global::System.ThreadStatic]
            private static T m_ThreadStaticValue;

            internal T GetInstance
            {
                [global::System.Diagnostics.DebuggerHidden]
                get
                {
                    // For a reference type the first read on a thread finds null and creates the
                    // instance; for a non-nullable value type T the comparison is always false, so
                    // default(T) is returned without calling Activator.
                    if (MyProject.ThreadSafeObjectProvider<T>.m_ThreadStaticValue == null)
                    {
                        MyProject.ThreadSafeObjectProvider<T>.m_ThreadStaticValue = Activator.CreateInstance<T>();
                    }
                    return MyProject.ThreadSafeObjectProvider<T>.m_ThreadStaticValue;
                }
            }

			[global::System.Diagnostics.DebuggerHidden]
			[global::System.ComponentModel.EditorBrowsable(global::System.ComponentModel.EditorBrowsableState.Never)]
			public ThreadSafeObjectProvider()
            {
			}
        }
    }
}
