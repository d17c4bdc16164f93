/*
 * Declares the integer-backed option sets that pick alignment, change kind, colour depth, fill and
 * line style, mouse behaviour, picture format, print settings, TIFF compression and zoom
 * behaviour. Each enum carries a fixed GuidAttribute, which gives it a stable identity when the
 * assembly is exported to COM. Every member has an explicit value, so the numbers crossing that
 * boundary stay fixed even if members are reordered. The types hold no state and do not depend on
 * one another.
 */
namespace VelteVik {
    /// <summary>
    /// A COM client built against this GUID and these numbers sees a different type if either
    /// changes, so both are kept as written.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("74E8AAAB-10DE-4DD0-AC52-BB4CEA7C4121")]
    public enum TxAlignmentHorz {
        ahLeftJustify = 0,
        ahCenter = 1,
        ahRightJustify = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("3C8CC537-B158-4EA3-9039-CBD9E26D9121")]
    public enum TxAlignmentVert {
        avTop = 0,
        avCenter = 1,
        avBottom = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("82B030BA-6ED5-4E33-9208-82E64598FAD8")]
    public enum TxChangeType {
        ctClipboard = 0,
        ctSelection = 1,
        ctUndoRedo = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("D098DC9A-2161-48EC-8144-708B9DD3917D")]
    public enum TxColorCount {
        ccBlackWhite = 0,
        ccGray16 = 1,
        ccGray256 = 2,
        ccColor16 = 3,
        ccColor256 = 4,
        ccTrueColor = 5,
    }
}
namespace VelteVik {
    /// <summary>
    /// Values 0 and 1 are solid and transparent, and 2 through 9 are eight modes told apart here
    /// only by their numbered names.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F6AC6618-1CB1-4BEA-AA98-FAEA886E17E5")]
    public enum TxFillMode {
        fmSolid = 0,
        fmTransparent = 1,
        fmFillMode1 = 2,
        fmFillMode2 = 3,
        fmFillMode3 = 4,
        fmFillMode4 = 5,
        fmFillMode5 = 6,
        fmFillMode6 = 7,
        fmFillMode7 = 8,
        fmFillMode8 = 9,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("A2D48831-DC26-40F8-93C3-CF076471EF44")]
    public enum TxFitMode {
        fmFitWidth = 0,
        fmFitHeight = 1,
        fmFitToPage = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("15F85DC0-6011-4B03-96FB-2963E5974143")]
    public enum TxLineMode {
        lmSolid = 0,
        lmTransparent = 1,
    }
}
namespace VelteVik {
    /// <summary>
    /// Because maNothing is 0, a field of this type that was never assigned reads as no action.
    /// Values run without gaps up to 11.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A37DAB2D-0A1B-4087-AE68-56F10A44B546")]
    public enum TxMouseAction {
        maNothing = 0,
        maDrag = 1,
        maSelectFixedArea = 2,
        maFill = 3,
        maPen = 4,
        maLine = 5,
        maRectangle = 6,
        maEllipse = 7,
        maSelectRubberband = 8,
        maCustomLine = 9,
        maCustomRectangle = 10,
        maCustomEllipse = 11,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("BF7779C1-2CF4-4549-B334-118DF9548D04")]
    public enum TxMouseButton {
        /// <summary>
        /// mbLeft is 0, so it is the default for an unassigned button value.
        /// </summary>
        mbLeft = 0,
        mbRight = 1,
        mbMiddle = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("4EC648D8-554B-4007-A418-4F1997C9D6EC")]
    public enum TxPictureType {
        /// <summary>
        /// An unassigned TxPictureType is 0, which is ptAutoDetect rather than a fixed format.
        /// </summary>
        ptAutoDetect = 0,
        ptBMP = 1,
        ptTIFF = 2,
        ptJPEG = 3,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("8FCCDD2D-74A2-4C49-8048-00C36A9A0EC7")]
    public enum TxPrintCaps {
        /// <summary>
        /// Each member names one quantity. Values 4 to 7 are the margins, in the order top, left,
        /// bottom and right.
        /// </summary>
        pcPrintableWidth = 0,
        pcPrintableHeight = 1,
        pcResX = 2,
        pcResY = 3,
        pcMarginSizeTop = 4,
        pcMarginSizeLeft = 5,
        pcMarginSizeBottom = 6,
        pcMarginSizeRight = 7,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("677F6677-2350-4A5E-A21B-C2CE2634DF2B")]
    public enum TxPrintMode {
        pmOriginalSize = 0,
        pmFullPage = 1,
        pmStretchToPage = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("64DBD64D-C657-4C1E-A8D0-9C57A36A9690")]
    public enum TxTIFFCompression {
        /// <summary>
        /// tcNone is 0, so an unset compression value means none.
        /// </summary>
        tcNone = 0,
        tcMH = 1,
        tcMR = 2,
        tcMMR = 3,
        tcPackbits = 4,
        tcZLib = 5,
        tcJPEG = 6,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("C9AA34F2-3D37-4D0A-8735-70266F7963C1")]
    public enum TxZoomFilter {
        zfSoftSharpness = 0,
        zfHighSharpness = 1,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("B945885F-F539-405F-99DC-DCBE839B32EA")]
    public enum TxZoomFilterActive {
        /// <summary>
        /// zaInactive is the zero default. The other two values widen the filter from zooming in
        /// only to zooming in and out.
        /// </summary>
        zaInactive = 0,
        zaZoomIn = 1,
        zaZoomInOut = 2,
    }
}
namespace VelteVik {
    [System.Runtime.InteropServices.GuidAttribute("E9C6AEE1-2F1B-4474-BBAE-C0EC2656548B")]
    public enum TxZoomInitialValue {
        /// <summary>
        /// ziOriginalSize is the zero default, and ziCustom sits last at 4, after the three fit
        /// modes.
        /// </summary>
        ziOriginalSize = 0,
        ziFitWidth = 1,
        ziFitHeight = 2,
        ziFitToPage = 3,
        ziCustom = 4,
    }
}
