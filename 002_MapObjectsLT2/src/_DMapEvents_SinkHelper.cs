/*
 * Receives _DMapEvents calls from the connection point and forwards each to the matching delegate
 * field. The provider sets one delegate per instance, so each sink passes on one event type; a
 * method whose delegate is null returns without doing anything.
 */
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    /// <summary>
    /// No class interface is generated, so COM sees the sink only through the _DMapEvents interface
    /// it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
	public sealed class _DMapEvents_SinkHelper : _DMapEvents
	{
		public _DMapEvents_DrawErrorEventHandler m_DrawErrorDelegate;
		public _DMapEvents_DragFilesEventHandler m_DragFilesDelegate;
		public _DMapEvents_DropFilesEventHandler m_DropFilesDelegate;
		public _DMapEvents_DblClickEventHandler m_DblClickDelegate;
		public _DMapEvents_ClickEventHandler m_ClickDelegate;
		public _DMapEvents_AfterLayerDrawEventHandler m_AfterLayerDrawDelegate;
		public _DMapEvents_BeforeLayerDrawEventHandler m_BeforeLayerDrawDelegate;
		public _DMapEvents_DrawingCanceledEventHandler m_DrawingCanceledDelegate;
		public _DMapEvents_KeyPressEventHandler m_KeyPressDelegate;
		public _DMapEvents_KeyDownEventHandler m_KeyDownDelegate;
		public _DMapEvents_MouseMoveEventHandler m_MouseMoveDelegate;
		public _DMapEvents_MouseUpEventHandler m_MouseUpDelegate;
		public _DMapEvents_MouseDownEventHandler m_MouseDownDelegate;
		
		/// <summary>
		/// Cookie returned by Advise, written by the provider right after registration and read
		/// back for Unadvise; 0 until then.
		/// </summary>
		public int m_dwCookie;
		
		public void DrawError(short a)
		{
            if (m_DrawErrorDelegate != null)
			{
                m_DrawErrorDelegate(a);
                return;
			}
		}
		
		/// <summary>
		/// e is passed by ref, so a value the handler assigns comes back to the caller of
		/// DragFiles.
		/// </summary>
		public void DragFiles(object a, int b, int c, short d, ref bool e)
		{
            if (m_DragFilesDelegate != null)
			{
				m_DragFilesDelegate(a, b, c, d, ref e);
				return;
			}
		}
		
		public void DropFiles(object a, int b, int c)
		{
            if (m_DropFilesDelegate != null)
			{
				m_DropFilesDelegate(a, b, c);
				return;
			}
		}
		
		public void DblClick()
		{
            if (m_DblClickDelegate != null)
			{
				m_DblClickDelegate();
				return;
			}
		}
		
		public void Click()
		{
            if (m_ClickDelegate != null)
			{
				m_ClickDelegate();
				return;
			}
		}
		
		public void AfterLayerDraw(short a, bool b, int c)
		{
            if (m_AfterLayerDrawDelegate != null)
			{
				m_AfterLayerDrawDelegate(a, b, c);
				return;
			}
		}
		
		public void BeforeLayerDraw(short a, int b)
		{
            if (m_BeforeLayerDrawDelegate != null)
			{
				m_BeforeLayerDrawDelegate(a, b);
				return;
			}
		}
		
		public void DrawingCanceled()
		{
            if (m_DrawingCanceledDelegate != null)
			{
				m_DrawingCanceledDelegate();
				return;
			}
		}
		
		public void KeyPress(short a)
		{
            if (m_KeyPressDelegate != null)
			{
				m_KeyPressDelegate(a);
				return;
			}
		}
		
		public void KeyDown(short a, short b)
		{
            if (m_KeyDownDelegate != null)
			{
                m_KeyDownDelegate(a, b);
                return;
			}
		}
		
		public void MouseMove(short a, short b, int c, int d)
		{
            if (m_MouseMoveDelegate != null)
			{
				m_MouseMoveDelegate(a, b, c, d);
                return;
			}
		}
		
		public void MouseUp(short a, short b, int c, int d)
		{
            if (m_MouseUpDelegate != null)
			{
                m_MouseUpDelegate(a, b, c, d);
                return;
			}
		}
		
		public void MouseDown(short a, short b, int c, int d)
		{
            if (m_MouseDownDelegate != null)
			{
				m_MouseDownDelegate(a, b, c, d);
                return;
			}
		}
		
		/// <summary>
		/// Internal, so only code in this assembly creates sinks; every delegate starts null and
		/// the cookie 0, the same values the fields would have by default.
		/// </summary>
		internal _DMapEvents_SinkHelper()
		{
            m_dwCookie = 0;
            m_DrawErrorDelegate = null;
            m_DragFilesDelegate = null;
            m_DropFilesDelegate = null;
            m_DblClickDelegate = null;
            m_ClickDelegate = null;
            m_AfterLayerDrawDelegate = null;
            m_BeforeLayerDrawDelegate = null;
            m_DrawingCanceledDelegate = null;
            m_KeyPressDelegate = null;
            m_KeyDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_MouseUpDelegate = null;
            m_MouseDownDelegate = null;
		}
	}
}
