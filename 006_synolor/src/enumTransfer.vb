''' <summary>
''' Keys numbered implicitly from 0. eTransfer_beg (0) and eTransfer_end (26) bracket the node,
''' result and geometry keys at 1 to 25, and the three eInfo project keys follow at 27 to 29.
''' Inserting a member renumbers every later one.
''' </summary>
Public Enum enumTransfer
    eTransfer_beg
    eTransfer_NodeLine_Id
    eTransfer_Node_NodeNumber
    eTransfer_Ultimate_Mmax_M
    eTransfer_Ultimate_Mmax_N
    eTransfer_Ultimate_Mmax_V
    eTransfer_Ultimate_Mmin_M
    eTransfer_Ultimate_Mmin_N
    eTransfer_Ultimate_Mmin_V
    eTransfer_Ultimate_Vmax_M
    eTransfer_Ultimate_Vmax_N
    eTransfer_Ultimate_Vmax_V
    eTransfer_Ultimate_Vmin_M
    eTransfer_Ultimate_Vmin_N
    eTransfer_Ultimate_Vmin_V
    eTransfer_ServiceCrackWidth_Mmax_M
    eTransfer_ServiceCrackWidth_Mmax_N
    eTransfer_ServiceCrackWidth_Mmax_V
    eTransfer_ServiceCrackWidth_Mmin_M
    eTransfer_ServiceCrackWidth_mMin_N
    eTransfer_ServiceCrackWidth_Mmin_V
    eTransfer_Geometry_type
    eTransfer_Geometry_h
    eTransfer_Geometry_bw
    eTransfer_Geometry_x
    eTransfer_Geometry_support
    eTransfer_end
    eInfo_ProjectData_Name
    eInfo_ProjectData_Id
    eInfo_ProjectData_Line1
End Enum
