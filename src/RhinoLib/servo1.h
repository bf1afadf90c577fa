/* 8 hobby servos on PC0 to PC7, pulses timed by Timer1; servo numbers 0 to 7. */
#define TOTALS 8
void SERVOINIT(void);
void SERVOPOSITION(unsigned char servo, unsigned char position, unsigned char speed);
