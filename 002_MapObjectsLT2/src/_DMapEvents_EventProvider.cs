/*
 * Bridges .NET event subscriptions to a COM connection point on the object handed to the
 * constructor. Each add_ method looks up the connection point through Init if none is held,
 * creates a new _DMapEvents_SinkHelper carrying only that handler, registers it with Advise and
 * keeps it with its cookie in m_aEventSinkHelpers. Each remove_ method unregisters the first sink
 * whose delegate for that event equals the handler; when that sink was the last one of any kind,
 * the connection point is released and the list dropped, so the next add starts over through Init.
 * All add and remove paths lock on the instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace MapObjectsLT2
{
    internal sealed class _DMapEvents_EventProvider : _DMapEvents_Event, IDisposable
	{
#region _DMapEvents

		/// <summary>
		/// Subscribes one handler: each call makes its own sink and its own Advise, so adding the
		/// same handler twice yields two sinks and two cookies, and the handler then runs twice per
		/// event.
		/// </summary>
		public void add_DrawError(_DMapEvents_DrawErrorEventHandler handler)
		{
			lock(this)
			{
                // Init runs only while no connection point is held, that is before the first add
                // or after the last sink was removed; it also creates a new sink list.
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				// Advise hooks the sink up before its delegate is assigned; an event raised in
				// between reaches a sink whose delegate is still null, which the sink ignores.
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				// The cookie is stored on the sink because Unadvise in the remove_ methods needs
				// it to identify this one registration.
				varSink.m_dwCookie = dwCookie;
				varSink.m_DrawErrorDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		/// <summary>
		/// Unsubscribes at most one registration: the scan stops at the first sink whose DrawError
		/// delegate equals the handler, so a handler added twice needs two removes. Delegate
		/// equality compares target and method, so a newly built delegate for the same method and
		/// instance matches. A handler never added, or a call with no sinks at all, changes
		/// nothing.
		/// </summary>
		public void remove_DrawError(_DMapEvents_DrawErrorEventHandler handler)
		{
			lock(this)
			{
				// The list is null before the first add and after the last sink was removed,
				// giving a count of 0 and skipping the loop.
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_DrawErrorDelegate != null && varSink.m_DrawErrorDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						// nLen is the count taken before RemoveAt and spans sinks of every event,
						// not only DrawError. With one Click sink and one DrawError sink, removing
						// DrawError sees nLen 2 and keeps the connection point; removing Click
						// afterwards sees nLen 1 and releases it.
						if(nLen<2)
						{
							// Releasing the wrapper and nulling both fields returns the provider
							// to its constructed state, so the next add_ call runs Init again.
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						// Leaving right after RemoveAt keeps the loop valid: the list has shifted
						// and may now be null, so neither i nor nLen still fits it.
						break;
					}
				}
			}
		}

		/// <summary>
		/// Same pattern as add_DrawError; only m_DragFilesDelegate is set on the new sink, so that
		/// sink forwards DragFiles and ignores every other event.
		/// </summary>
		public void add_DragFiles(_DMapEvents_DragFilesEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_DragFilesDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_DragFiles(_DMapEvents_DragFilesEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					// Sinks created for other events hold a null DragFiles delegate and are
					// skipped by the null check before Equals.
					if( varSink.m_DragFilesDelegate != null && varSink.m_DragFilesDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// Registers a DropFiles handler on its own sink and cookie; the sink's other delegates
		/// stay null.
		/// </summary>
		public void add_DropFiles(_DMapEvents_DropFilesEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_DropFilesDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_DropFiles(_DMapEvents_DropFilesEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_DropFilesDelegate != null && varSink.m_DropFilesDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						// Same teardown as in remove_DrawError: the matched sink was the only one
						// left of any event.
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// DblClick carries no arguments; the sink invokes the handler with none.
		/// </summary>
		public void add_DblClick(_DMapEvents_DblClickEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_DblClick(_DMapEvents_DblClickEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_DblClickDelegate != null && varSink.m_DblClickDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_Click(_DMapEvents_ClickEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_ClickDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		/// <summary>
		/// Removing the last Click handler keeps the connection point alive as long as sinks for
		/// other events remain.
		/// </summary>
		public void remove_Click(_DMapEvents_ClickEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_ClickDelegate != null && varSink.m_ClickDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// One sink and one Advise per handler here too, so subscribing to several events advises
		/// the connection point once per subscription.
		/// </summary>
		public void add_AfterLayerDraw(_DMapEvents_AfterLayerDrawEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_AfterLayerDrawDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_AfterLayerDraw(_DMapEvents_AfterLayerDrawEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_AfterLayerDrawDelegate != null && varSink.m_AfterLayerDrawDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_BeforeLayerDraw(_DMapEvents_BeforeLayerDrawEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_BeforeLayerDrawDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_BeforeLayerDraw(_DMapEvents_BeforeLayerDrawEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_BeforeLayerDrawDelegate != null && varSink.m_BeforeLayerDrawDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// DrawingCanceled, like Click and DblClick, passes no arguments to the handler.
		/// </summary>
		public void add_DrawingCanceled(_DMapEvents_DrawingCanceledEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_DrawingCanceledDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_DrawingCanceled(_DMapEvents_DrawingCanceledEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_DrawingCanceledDelegate != null && varSink.m_DrawingCanceledDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_KeyPress(_DMapEvents_KeyPressEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_KeyPressDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_KeyPress(_DMapEvents_KeyPressEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_KeyPressDelegate != null && varSink.m_KeyPressDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_KeyDown(_DMapEvents_KeyDownEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_KeyDownDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_KeyDown(_DMapEvents_KeyDownEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_KeyDownDelegate != null && varSink.m_KeyDownDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		/// <summary>
		/// The connection point delivers each event to every advised sink; only sinks whose
		/// MouseMove delegate is set pass it on, so every extra subscription adds another sink that
		/// receives each MouseMove call.
		/// </summary>
		public void add_MouseMove(_DMapEvents_MouseMoveEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_MouseMoveDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_MouseMove(_DMapEvents_MouseMoveEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_MouseMoveDelegate != null && varSink.m_MouseMoveDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_MouseUp(_DMapEvents_MouseUpEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		public void remove_MouseUp(_DMapEvents_MouseUpEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_MouseUpDelegate != null && varSink.m_MouseUpDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}

		public void add_MouseDown(_DMapEvents_MouseDownEventHandler handler)
		{
			lock(this)
			{
                if (m_ConnectionPoint == null)
                    Init();
                    
				_DMapEvents_SinkHelper varSink = new _DMapEvents_SinkHelper();
				int dwCookie = 0;
				m_ConnectionPoint.Advise( varSink, out dwCookie );
				varSink.m_dwCookie = dwCookie;
				varSink.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add( varSink );
			}
		}

		/// <summary>
		/// Matching looks only at m_MouseDownDelegate, so a MouseDown handler is never confused
		/// with sinks registered for MouseUp or MouseMove.
		/// </summary>
		public void remove_MouseDown(_DMapEvents_MouseDownEventHandler handler)
		{
			lock(this)
			{
				int nLen = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				for( int i=0; i<nLen; i++)
				{
					_DMapEvents_SinkHelper varSink = ( _DMapEvents_SinkHelper )m_aEventSinkHelpers[i];
					if( varSink.m_MouseDownDelegate != null && varSink.m_MouseDownDelegate.Equals( handler ) )
					{
                        m_aEventSinkHelpers.RemoveAt(i);
						m_ConnectionPoint.Unadvise( varSink.m_dwCookie );
						if(nLen<2)
						{
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint=null;
							m_aEventSinkHelpers = null;
						}
						break;
					}
				}
			}
		}
#endregion
#region Поля --------------------------------------------------------------------
        /// <summary>
        /// Set once by the constructor and used only by Init to look up the connection point.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds every live sink across all thirteen events; null before the first add and after
		/// the last sink was removed, non-null whenever m_ConnectionPoint is.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// Obtained lazily by Init and released when the last sink is removed; every Advise and
		/// Unadvise goes through it.
		/// </summary>
		private UCOMIConnectionPoint m_ConnectionPoint;
#endregion
#region Методы --------------------------------------------------------------------
		/// <summary>
		/// Called from the add_ methods under the instance lock and only when m_ConnectionPoint is
		/// null.
		/// </summary>
		private void Init()
		{
            UCOMIConnectionPoint cp = null;
            // Fixed identifier of the event interface requested from the container, built from 16
            // bytes.
            Guid connectionPointGuid =
                new Guid(new Byte[]{ 0x3a, 0x6f, 0x0f, 0x23, 0x15, 0x5b, 0xd3,
                                        0x11, 0x9f, 0x65, 0x00, 0xc0, 0x4f, 0x79,
                                        0x6a, 0xad});
            // Until this call returns, neither field has changed; the list is created only
            // afterwards, so a lookup that throws leaves the provider as it was and no sink is
            // created.
            m_ConnectionPointContainer.FindConnectionPoint(
                ref connectionPointGuid, out cp);
            m_ConnectionPoint = cp;
            // The previous list, if any, was set to null by the last removal, so nothing is lost
            // by replacing it.
            m_aEventSinkHelpers = new ArrayList();
        }
        
        #endregion
#region Конструкторы

        /// <summary>
        /// Stores the container only; no COM call happens until the first add_. The cast throws
        /// InvalidCastException when the object does not implement UCOMIConnectionPointContainer.
        /// </summary>
        public _DMapEvents_EventProvider(object ConnectionPointContainer)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)ConnectionPointContainer;
        }

#endregion
#region IDisposable Members

        /// <summary>
        /// Only calls GC.SuppressFinalize; sinks are unadvised and the connection point released in
        /// the remove_ methods, when the last sink is removed.
        /// </summary>
        public void Dispose()
        {
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
