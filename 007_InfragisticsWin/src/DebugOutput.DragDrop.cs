/*
 * Collects drag-and-drop tracing hooks that mouse and selection code calls at points such as mouse
 * down, move and up, drag moves and drag start. Every method carries the Conditional attribute for
 * DEBUG_OUTPUT_DRAGDROP, so the compiler drops each call, along with the evaluation of its
 * arguments, from any caller built without that symbol defined. The methods share no state and
 * need no call order, and each is static and returns void, as the attribute requires.
 */
using System.Diagnostics;
using Infragistics.Shared;

namespace Infragistics.Win
{
	/// <summary>
	/// Being internal, these hooks stay out of the public API and can be reached from inside the
	/// assembly.
	/// </summary>
	internal class DebugOutputDragDrop
    {
        #region OutputMouseEventArgs

        /// <summary>
        /// Takes the raw Windows Forms mouse arguments, and as a private member it can be called
        /// only from within this class.
        /// </summary>
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        private static void OutputMouseEventArgs(System.Windows.Forms.MouseEventArgs e )
        {
        }

		#endregion //OutputMouseEventArgs

        #region OutputMouseMessageInfo

        /// <summary>
        /// Takes the library's own MouseMessageInfo instead of Windows Forms event arguments.
        /// </summary>
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        private static void OutputMouseMessageInfo(MouseMessageInfo msgInfo)
        {
        }

        #endregion //OutputMouseMessageInfo

        #region UltraControlBase

        #region OnMouseDown

        /// <summary>
        /// Receives the control along with its mouse arguments, and a call site keeps this call
        /// only where DEBUG_OUTPUT_DRAGDROP is defined.
        /// </summary>
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void OnMouseDown(
            UltraControlBase ultraControlBase,
            System.Windows.Forms.MouseEventArgs e)
        {
        }

	    #endregion OnMouseDown

        #region OnMouseMove

        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void OnMouseMove(
            UltraControlBase ultraControlBase,
            System.Windows.Forms.MouseEventArgs e)
        {            
        }

		#endregion //OnMouseMove
		
		#region OnMouseUp

        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void OnMouseUp(
            UltraControlBase ultraControlBase,
            System.Windows.Forms.MouseEventArgs e)
        {
        }

	    #endregion OnMouseUp

        #endregion UltraControlBase    

        #region SelectionStrategyBase

        #region DragMouseMessageFilter.OnMouseMessage

        // Called from SelectionStrategyBase.DragMouseMessageFilter.OnMouseMessage.
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void SelectionStrategy_OnMouseMessage(
            SelectionStrategyBase selectionStrategyBase,
            ISelectableItem item,
            MouseMessageInfo msgInfo)
        {
        }

	    #endregion //DragMouseMessageFilter.OnMouseMessage 

        #region DragMove
        // Called from SelectionStrategyBase.DragMove.
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void SelectionStrategy_DragMove(
            SelectionStrategyBase selectionStrategyBase, 
            MouseMessageInfo msgInfo )
        {
        }
		#endregion //DragMove
		
		#region OnMouseMove
		// Called from SelectionStrategyBase.OnMouseMove
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void SelectionStrategy_OnMouseMove(
            SelectionStrategyBase selectionStrategyBase, 
            ISelectableItem item,
            MouseMessageInfo msgInfo,
            bool inDragMode)
        {
            string onMouseMoveEntryPrefix = (item != null) ? item.ToString() : "(Null)";
        }
	    #endregion OnMouseMove    

        #region DragWaitForDragStart

        // Called from SelectionStrategyBase.DragWaitForDragStart.
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void SelectionStrategy_DragStart( object mouseButtons )
        {

        }

        /// <summary>
        /// Takes only the okToDrag flag, so a caller passes the outcome of its drag-start decision
        /// rather than any mouse data.
        /// </summary>
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void SelectionStrategy_DragStart_After_SelectionManager_OnDragStart(
            bool okToDrag )
        {
        }

        #endregion //DragWaitForDragStart

        #endregion // SelectionStrategyBase

        #region ControlUIElementBase

        /// <summary>
        /// The sender is typed as object, so a caller can pass its event source without a cast.
        /// </summary>
        [Conditional("DEBUG_OUTPUT_DRAGDROP")]
        internal static void ControlUIElementBase_ProcessMouseMoveHelper( 
            object sender, 
            System.Windows.Forms.MouseEventArgs e )
        {
        }

        #endregion ControlUIElementBase
    }
}
