/*
 * Defines option enums for alignment, page fitting, mouse tools and buttons, and printing, each
 * marked with a fixed Guid; members without explicit values are numbered from zero in declaration
 * order, so reordering them changes their numbers.
 */
using System;
using System.Runtime.InteropServices;

namespace DorroNo
{
	[Guid("F1A0A464-175F-4ADC-B464-FEA9D61F8774")]
	public enum TxAlignmentHorz
	{
		/// <summary>
		/// Numbering is implicit: 0, 1, 2.
		/// </summary>
		ahLeftJustify,
		ahCenter,
		ahRightJustify
	}

    [Guid("078FC230-CED8-48E8-9E1F-FDFAE712507F")]
	public enum TxAlignmentVert
	{
		avTop				= 0,
		avCenter			= 1,
		avBottom			= 2
	}

    [Guid("81F66BC6-501F-49CB-BDE7-7FC601DCE832")]
	public enum TxFitMode
	{
		fmFitWidth,
		fmFitHeight,
		fmFitToPage
	}

    [Guid("D1B1441D-E175-463A-B95F-72EB25B66427")]
	public enum TxMouseAction
	{
		/// <summary>
		/// Zero is also the default value of an unassigned TxMouseAction.
		/// </summary>
		maNothing			= 0,
		maDrag				= 1,
		maSelect			= 2,
		maFill				= 3,
		maPen				= 4,
		maLine				= 5,
		maRectangle			= 6,
		maEllipse			= 7
	}

    [Guid("4D5B763C-AA9D-43BF-8CC2-E7D2283B8A0D")]
	public enum TxMouseButton
	{
		mbLeft,
		mbRight,
		mbMiddle
	}

    [Guid("5828D0AC-20AB-411C-9DD2-F95513ABB9F4")]
	public enum TxPrintMode
	{
		pmOriginalSize,
		pmFullPage,
		pmStretchToPage
	}
}
