/*
 * Declares the library's option sets as plain enums: alignment, arrows, drawing and border styles,
 * sizing, editing, filtering, grid, handle sizes, action kinds and error codes. None holds logic
 * or state. Each member's value is its zero-based position unless the code gives one, as
 * BackModeConstants, HandleSizeConstants and AddFlowErrorConstants do. Because most values are
 * implicit, member order fixes the numbers, and inserting or reordering a member changes the value
 * of every member after it.
 */
namespace AddFlow4Lib
{
	/// <summary>
	/// AlignmentConstants
	/// </summary>
	public enum AlignmentConstants
	{
		/// <summary>
		/// Three horizontal groups of three vertical positions, so the values run 0 to 8 and
		/// afCenterMIDDLE is 7.
		/// </summary>
		afLeftJustifyTOP,
		afLeftJustifyMIDDLE,
		afLeftJustifyBOTTOM,
		afRightJustifyTOP,
		afRightJustifyMIDDLE,
		afRightJustifyBOTTOM,
		afCenterTOP,
		afCenterMIDDLE,
		afCenterBOTTOM,
	}

	/// <summary>
	/// AppearanceConstants
	/// </summary>
	public enum AppearanceConstants
	{
		afFlat,
		af3D,
	}

	/// <summary>
	/// ArrowConstants
	/// </summary>
	public enum ArrowConstants
	{
		/// <summary>
		/// afNoArrow is 0, so it is what default(ArrowConstants) and any unset field of this type
		/// hold.
		/// </summary>
		afNoArrow,
		afFilledCircle,
		afEmptyCircle,
		afFilledArrow15,
		afEmptyArrow15,
		afFilledArrow30,
		afEmptyArrow30,
		afFilledArrow45,
		afEmptyArrow45,
		afFilledFork30,
		afEmptyFork30,
		afFilledClosedFork30,
		afEmptyClosedFork30,
		afFilledLosange45,
		afEmptyLosange45,
		afMany45,
		afManyOptional45,
		afOne30,
		afOneOptional30,
		afOneOrMany45,
		/// <summary>
		/// Numbering runs on from the block above, so afOpenedArrow15 is 20 and the last member,
		/// afEmptyClosedFork45, is 43.
		/// </summary>
		afOpenedArrow15,
		afOpenedArrow30,
		afOpenedArrow45,
		afFilledLosange15,
		afFilledLosange30,
		afEmptyLosange15,
		afEmptyLosange30,
		afFilledHalfArrow15,
		afFilledHalfArrow30,
		afFilledHalfArrow45,
		afEmptyHalfArrow15,
		afEmptyHalfArrow30,
		afEmptyHalfArrow45,
		afOpenedHalfArrow15,
		afOpenedHalfArrow30,
		afOpenedHalfArrow45,
		afFilledFork15,
		afEmptyFork15,
		afFilledClosedFork15,
		afEmptyClosedFork15,
		afFilledFork45,
		afEmptyFork45,
		afFilledClosedFork45,
		afEmptyClosedFork45,
	}

	/// <summary>
	/// ArrowSizeConstants
	/// </summary>
	public enum ArrowSizeConstants
	{
		afSmallArrow,
		afMediumArrow,
		afLargeArrow
	}

	/// <summary>
	/// AutoSizeConstants
	/// </summary>
	public enum AutoSizeConstants
	{
		afNoAutoSize,
		afAdjustPictureSizetoNode,
		afAdjustNodeSizetoPicture,
		afAdjustNodeSizetoText,
	}

	/// <summary>
	/// BackModeConstants
	/// </summary>
	public enum BackModeConstants
	{
		/// <summary>
		/// Numbering starts at 1, so default(BackModeConstants), which is 0, matches no named
		/// member.
		/// </summary>
		afBackModeTransparent = 1,
		afBackModeOpaque = 2,
	}

	/// <summary>
	/// BorderStyleConstants
	/// </summary>
	public enum BorderStyleConstants
	{
		afNoBorder,
		afFixedSingle,
	}

	/// <summary>
	/// CycleModeConstants
	/// </summary>
	public enum CycleModeConstants
	{
		/// <summary>
		/// afCyclesAllowed is 0, so a field of this type that is never set holds it.
		/// </summary>
		afCyclesAllowed,
		afNoCycle,
		afNoDirectedCycle,
	}

	/// <summary>
	/// DrawMethodConstants
	/// </summary>
	public enum DrawMethodConstants
	{
		afDrawDoubleBuffer,
		afDrawNormal,
	}

	/// <summary>
	/// DrawStyleConstants
	/// </summary>
	public enum DrawStyleConstants
	{
		/// <summary>
		/// Implicit values run from afSolid at 0 to afInsideSolid at 6, with afTransparent at 5.
		/// </summary>
		afSolid,
		afDash,
		afDot,
		afDashDot,
		afDashDotDot,
		afTransparent,
		afInsideSolid,
	}

	/// <summary>
	/// EditModeConstants
	/// </summary>
	public enum EditModeConstants
	{
		afEditNone,
		afEditMouseClick,
	}

	/// <summary>
	/// EllipsisConstants
	/// </summary>
	public enum EllipsisConstants
	{
		afNoEllipsis,
		afEllipsisEnd,
		afEllipsisPath,
	}

	/// <summary>
	/// FilterConstants
	/// </summary>
	public enum FilterConstants
	{
		/// <summary>
		/// Six filters with values 0 to 5.
		/// </summary>
		afFilterAllSelectableItems,
		afFilterAllSelectableNodes,
		afFilterAllSelectableLinks,
		afFilterAllItems,
		afFilterAllNodes,
		afFilterAllLinks,
	}

	/// <summary>
	/// GridStyleConstants
	/// </summary>
	public enum GridStyleConstants
	{
		afPixels,
		afLines,
		afDottedLines,
	}

	/// <summary>
	/// HandleSizeConstants
	/// </summary>
	public enum HandleSizeConstants
	{
		/// <summary>
		/// These values are given outright rather than by position: 6, 9 and 12, each 3 more than
		/// the one before.
		/// </summary>
		afSmallSize = 0x6,
		afMediumSize = 0x9,
		afLargeSize = 0xc,
	}

	/// <summary>
	/// ActionConstants
	/// </summary>
	public enum ActionConstants
	{
		/// <summary>
		/// afActionNone is 0. Every other member takes its position, so afActionNodeCreate is 1.
		/// </summary>
		afActionNone,
		afActionNodeCreate,
		afActionNodeDelete,
		afActionNodeMove,
		afActionNodeResize,
		afActionNodeLeft,
		afActionNodeTop,
		afActionNodeWidth,
		afActionNodeHeight,
		afActionNodePicture,
		afActionNodePictureIndex,
		afActionNodeFont,
		afActionNodeFillColor,
		afActionNodeDrawColor,
		afActionNodeForeColor,
		afActionNodeText,
		afActionNodeTag,
		afActionNodeKey,
		afActionNodeTooltip,
		afActionNodeUserdata,
		afActionNodeAutosize,
		afActionNodeShape,
		afActionNodeShapeOrientation,
		afActionNodeAlignment,
		afActionNodePicturePosition,
		afActionNodeShadow,
		afActionNodeEditMode,
		afActionNodeBackMode,
		afActionNodeDrawStyle,
		afActionNodeDrawWidth,
		afActionNodeMarked,
		afActionNodeHidden,
		afActionNodeTransparent,
		afActionNodeLogical,
		afActionNodeSelectable,
		afActionNodeMoveable,
		afActionNodeXMoveable,
		afActionNodeYMoveable,
		afActionNodeSizeable,
		afActionNodeXSizeable,
		afActionNodeYSizeable,
		afActionNodeXScrollable,
		afActionNodeYScrollable,
		afActionNodeMaxOutDegree,
		afActionNodeMaxInDegree,
		afActionNodeMaxDegree,
		afActionNodeXTextMargin,
		afActionNodeYTextMargin,
		/// <summary>
		/// Link actions continue the same count, so afActionLinkCreate is 48.
		/// </summary>
		afActionLinkCreate,
		afActionLinkDelete,
		afActionLinkMove,
		afActionLinkStretch,
		afActionLinkOrg,
		afActionLinkDst,
		afActionLinkReverse,
		afActionLinkPoints,
		afActionLinkFont,
		afActionLinkDrawColor,
		afActionLinkForeColor,
		afActionLinkText,
		afActionLinkTag,
		afActionLinkKey,
		afActionLinkTooltip,
		afActionLinkUserdata,
		afActionLinkDrawWidth,
		afActionLinkLinkStyle,
		afActionLinkArrowOrg,
		afActionLinkArrowMid,
		afActionLinkArrowDst,
		afActionLinkDrawStyle,
		afActionLinkBackMode,
		afActionLinkShowJump,
		afActionLinkMarked,
		afActionLinkHidden,
		afActionLinkLogical,
		afActionLinkSelectable,
		afActionLinkStretchable,
		afActionLinkOrientedText,
		afActionLinkRigid,
		afActionLinkAdjustOrg,
		afActionLinkAdjustDst,
		afActionLinkOrthogonalDynamic,
		afActionLinkTextSegment,
		afActionLinkSizeArrowDst,
		afActionLinkSizeArrowOrg,
		afActionLinkSizeArrowMid,
		/// <summary>
		/// The actions from here on cover the whole diagram or a selection rather than one node or
		/// link. afActionZOrder is 86.
		/// </summary>
		afActionZOrder,
		afActionDeleteSel,
		afActionDeleteMarked,
		afActionPaste,
		afActionClearNodes,
		afActionClearLinks,
		afActionMoveItems,
		afActionNodePropertyPage,
		afActionLinkPropertyPage,
		/// <summary>
		/// afActionNodeTagVariant is 95 and afActionLinkTagVariant is 96, the highest value in this
		/// enum.
		/// </summary>
		afActionNodeTagVariant,
		afActionLinkTagVariant,
	}

	/// <summary>
	/// AddFlowErrorConstants
	/// </summary>
	public enum AddFlowErrorConstants : int
	{
		/// <summary>
		/// Error codes start at 1000 and count up by one, so afKeyNotFound is 1003 and
		/// afMultipleLinkNotAccepted is 1019. The int base type is the same one C# uses when none
		/// is given.
		/// </summary>
		afChangedCollection = 1000,
		afKeyNotCorrect,
		afKeyAlreadyExist,
		afKeyNotFound,
		afIndexOutOfRange,
		afCannotChangePoint,
		afCannotChangeFirstOrLastPoint,
		afLinkNotAttachedToNode,
		afCycleError,
		afOutsideAllowedArea,
		afDuplicateKeyIgnored,
		afDeletedItem,
		afObjectTypeNotCorrect,
		afInvalidData,
		afNotSafeMethod,
		afOutDegreeError,
		afInDegreeError,
		afDirectedCycleError,
		afReflexiveLinkNotAccepted,
		afMultipleLinkNotAccepted,
	}
}
