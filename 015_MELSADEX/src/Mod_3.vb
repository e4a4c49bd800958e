''' <summary>
''' Holds shared array storage that other code fills and reads through the class name. The arrays
''' are grouped by two-letter tags, with _i and _j for one-dimensional Integer arrays and _d for
''' two-dimensional Double arrays, plus a parallel set ending in _new. None of the arrays gets
''' bounds here, so each stays Nothing until some code ReDims it, and any index access before that
''' ReDim raises a NullReferenceException. Because the fields are Shared, every caller sees the same
''' array, and a ReDim without Preserve discards whatever another caller stored.
''' </summary>
Public Class Mod_3
    ''' <summary>
    ''' Unlike H_FE_i, H_RE_i and H_KF_i below, which take two indices, H_ST_i takes one; a ReDim
    ''' can change the bounds but not this declared rank.
    ''' </summary>
    Public Shared H_ST_i() As Integer
    Public Shared H_FE_i(,) As Integer
    Public Shared H_RE_i(,) As Integer
    Public Shared H_KF_i(,) As Integer
    Public Shared H_ST_d(,) As Double
    Public Shared H_FE_d(,) As Double
    Public Shared H_RE_d(,) As Double
    Public Shared H_KF_d(,) As Double
    Public Shared H_KR_d(,) As Double
    Public Shared H_VR_d(,) As Double
    Public Shared H_LR_d(,) As Double
    Public Shared H_KB_d(,) As Double
    Public Shared Gn(,) As Double
    Public Shared Hn(,) As Double
    Public Shared H_TE_i() As Integer
    Public Shared H_KV_i() As Integer
    Public Shared H_K2_i() As Integer
    Public Shared H_K3_i() As Integer
    Public Shared H_SK_i() As Integer
    Public Shared H_SF_i() As Integer
    Public Shared H_SP_i() As Integer
    Public Shared H_DE_i() As Integer
    Public Shared H_VR_i() As Integer
    Public Shared H_LR_i() As Integer
    Public Shared H_TE_j() As Integer
    Public Shared H_KV_j() As Integer
    Public Shared H_K2_j() As Integer
    Public Shared H_K3_j() As Integer
    Public Shared H_SK_j() As Integer
    Public Shared H_SF_j() As Integer
    Public Shared H_SP_j() As Integer
    Public Shared H_DE_j() As Integer
    Public Shared H_VR_j() As Integer
    Public Shared H_LR_j() As Integer
    Public Shared H_TE_d(,) As Double
    Public Shared H_KV_d(,) As Double
    Public Shared H_K2_d(,) As Double
    Public Shared H_K3_d(,) As Double
    Public Shared H_SK_d(,) As Double
    Public Shared H_SF_d(,) As Double
    Public Shared H_SP_d(,) As Double
    Public Shared H_DE_d(,) As Double
    ''' <summary>
    ''' The _new arrays are separate fields from the same-tagged ones above, so resizing or filling
    ''' H_KV_i_new leaves H_KV_i untouched; the KK and VV tags exist only in this set.
    ''' </summary>
    Public Shared H_KV_i_new() As Integer
    Public Shared H_K2_i_new() As Integer
    Public Shared H_K3_i_new() As Integer
    Public Shared H_VR_i_new() As Integer
    Public Shared H_LR_i_new() As Integer
    Public Shared H_SK_i_new() As Integer
    Public Shared H_SF_i_new() As Integer
    Public Shared H_KK_i_new() As Integer
    Public Shared H_SP_i_new() As Integer
    Public Shared H_DE_i_new() As Integer
    Public Shared H_VV_i_new() As Integer
    Public Shared H_KV_j_new() As Integer
    Public Shared H_K2_j_new() As Integer
    Public Shared H_K3_j_new() As Integer
    Public Shared H_VR_j_new() As Integer
    Public Shared H_LR_j_new() As Integer
    Public Shared H_SK_j_new() As Integer
    Public Shared H_SF_j_new() As Integer
    Public Shared H_KK_j_new() As Integer
    Public Shared H_SP_j_new() As Integer
    Public Shared H_DE_j_new() As Integer
    Public Shared H_VV_j_new() As Integer
    Public Shared H_KV_d_new(,) As Double
    Public Shared H_K2_d_new(,) As Double
    Public Shared H_K3_d_new(,) As Double
    Public Shared H_VR_d_new(,) As Double
    Public Shared H_LR_d_new(,) As Double
    Public Shared H_SK_d_new(,) As Double
    Public Shared H_SF_d_new(,) As Double
    Public Shared H_KK_d_new(,) As Double
    Public Shared H_SP_d_new(,) As Double
    Public Shared H_DE_d_new(,) As Double
    Public Shared H_VV_d_new(,) As Double
    Public Shared W_Gamma() As Double
    Public Shared kdofn(,) As Integer
End Class
