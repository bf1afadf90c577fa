/* 6 hobby servos on PC2 to PC7, pulses timed by Timer1; servo numbers 0 to 5. */
#define TOTALS 6
void SERVOINIT(void);
void SERVOPOSITION(unsigned char servo, unsigned char position, unsigned char speed);
