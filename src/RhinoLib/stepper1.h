/* Two steppers: stepper1 on the L293D (PD3 to PD6, enables PB3 and PD7), stepper2 on PC4 to PC7. */
void STEPINIT(unsigned int steps);
void STEP1PLUS(void);
void STEP1MINUS(void);
void STEP1POS(unsigned int steps, unsigned char dir, unsigned int rpm);
void STEP2PLUS(void);
void STEP2MINUS(void);
void STEP2POS(unsigned int steps, unsigned char dir, unsigned int rpm);
void STEPLEFTPOS(unsigned int steps, unsigned int rpm);
void STEPRIGHTPOS(unsigned int steps, unsigned int rpm);
void STEPFORWARDPOS(unsigned int steps, unsigned int rpm);
void STEPBACKWARDPOS(unsigned int steps, unsigned int rpm);
