using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;

namespace UpdateEFC.My
{
	[GeneratedCode("MyTemplate", "8.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Never)]
	internal static class MyProject
	{
		private static MyComputer m_Computer;

		[DebuggerHidden()]
		internal static MyComputer Computer
		{
			get
			{
				if (m_Computer == null)
				{
					m_Computer = new MyComputer();
				}
				return m_Computer;
			}
		}
	}
}
