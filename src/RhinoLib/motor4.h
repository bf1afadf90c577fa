/* Two motors, left and right, at full speed. */
void MOTORINIT(void);
void LEFT(void);
void RIGHT(void);
void FORWARD(void);
void BACKWARD(void);
void LMF(void);
void LMB(void);
void RMF(void);
void RMB(void);
void STOP(void);
void LMS(void);
void RMS(void);
