/* Four motors: left and right with speed 0 to 100 (PWM on PB3 and PD7), Motor3 (PC4, PC5) and Motor4 (PC6, PC7) at full speed. */
void MOTORINIT(void);
void LEFT(unsigned char speed);
void RIGHT(unsigned char speed);
void FORWARD(unsigned char speed);
void BACKWARD(unsigned char speed);
void LMF(unsigned char speed);
void LMB(unsigned char speed);
void RMF(unsigned char speed);
void RMB(unsigned char speed);
void STOP(void);
void LMS(void);
void RMS(void);
void M3F(void);
void M3B(void);
void M3S(void);
void M4F(void);
void M4B(void);
void M4S(void);
